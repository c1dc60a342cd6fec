' Stand-in for the Windows Media Player control (AxWMPLib.AxWindowsMediaPlayer and the WMPLib
' settings/controls objects), with the members the studio uses. It is a stand-in written for this
' project, not the control. It renders nothing (a black panel naming the file). Setting URL to a media
' file starts playback at once; a clock then follows playback time and raises ScriptCommand for each
' script command kept in the media file (as the encoder stand-in keeps them: its "ScriptCommands" tag)
' as playback reaches its time. A URL that is no local file (a live
' http/mms stream, a missing file) cannot be played here: MediaError is raised.
Namespace WMPLib

    ''' <summary>The player's settings; they are kept only.</summary>
    Public Class WMPSettings
        Public Property mute As Boolean
        Public Property volume As Integer = 50
        Public Property invokeURLs As Boolean = True
    End Class

    Public Class WMPControls
        Private ReadOnly player As AxWMPLib.AxWindowsMediaPlayer

        Friend Sub New(p As AxWMPLib.AxWindowsMediaPlayer)
            player = p
        End Sub

        Public Sub [stop]()
            player.StopPlaying()
        End Sub
    End Class

End Namespace

Namespace AxWMPLib

    Public Class _WMPOCXEvents_ScriptCommandEvent
        Public scType As String
        Public param As String

        Public Sub New(scType As String, param As String)
            Me.scType = scType
            Me.param = param
        End Sub
    End Class

    Public Class _WMPOCXEvents_OpenStateChangeEvent
    End Class

    Public Class _WMPOCXEvents_MediaErrorEvent
    End Class

    Public Class AxWindowsMediaPlayer
        Inherits Control

        Public Event OpenStateChange(sender As Object, e As _WMPOCXEvents_OpenStateChangeEvent)
        Public Event ScriptCommand(sender As Object, e As _WMPOCXEvents_ScriptCommandEvent)
        Public Event MediaError(sender As Object, e As _WMPOCXEvents_MediaErrorEvent)
        Public Event ErrorEvent As EventHandler

        Public ReadOnly Property settings As New WMPLib.WMPSettings
        Public ReadOnly Property Ctlcontrols As WMPLib.WMPControls

        Private _url As String = ""
        Private failed As Boolean
        Private commands As List(Of Tuple(Of Double, String, String))
        Private nextCommand As Integer
        Private ReadOnly clock As New Stopwatch
        Private WithEvents ticker As New Timer With {.Interval = 100}

        Public Sub New()
            _Ctlcontrols = New WMPLib.WMPControls(Me)
            BackColor = Color.Black
            ForeColor = Color.Gray
        End Sub

        ''' <summary>The media; setting it opens and plays it ("" or Nothing stops).</summary>
        Public Property URL As String
            Get
                Return _url
            End Get
            Set(value As String)
                StopPlaying()
                _url = If(value, "")
                Invalidate()
                If _url = "" Then Return
                Dim f = If(System.IO.Path.DirectorySeparatorChar = "/"c, _url.Replace("\"c, "/"c), _url)
                If Not File.Exists(f) Then
                    failed = True ' reported from the clock, after the setter returns, as the control does
                Else
                    commands = Microsoft.Expression.Encoder.Tool.ReadCommands(f).Select(Function(c) Tuple.Create(c.Time.TotalSeconds, c.Type, c.Command)).OrderBy(Function(c) c.Item1).ToList()
                    RaiseEvent OpenStateChange(Me, New _WMPOCXEvents_OpenStateChangeEvent)
                    clock.Start()
                End If
                ticker.Start()
            End Set
        End Property

        Public Sub close()
            StopPlaying()
            _url = ""
            Invalidate()
        End Sub

        Friend Sub StopPlaying()
            ticker.Stop()
            clock.Reset()
            commands = Nothing
            nextCommand = 0
            failed = False
        End Sub

        Private Sub ticker_Tick(sender As Object, e As EventArgs) Handles ticker.Tick
            If failed Then
                StopPlaying()
                RaiseEvent MediaError(Me, New _WMPOCXEvents_MediaErrorEvent)
                Return
            End If
            Dim cmds = commands
            Do While cmds IsNot Nothing AndAlso nextCommand < cmds.Count AndAlso cmds(nextCommand).Item1 <= clock.Elapsed.TotalSeconds
                Dim c = cmds(nextCommand)
                nextCommand += 1
                RaiseEvent ScriptCommand(Me, New _WMPOCXEvents_ScriptCommandEvent(c.Item2, c.Item3))
                If cmds IsNot commands Then Return ' a handler changed the media
            Loop
            If cmds Is Nothing OrElse nextCommand >= cmds.Count Then ticker.Stop()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            TextRenderer.DrawText(e.Graphics, System.IO.Path.GetFileName(_url.Replace("\"c, "/"c)), Font, ClientRectangle, ForeColor)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then ticker.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
