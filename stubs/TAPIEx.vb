' Stand-in for the TAPIEx audio controls (TAPIEx.WaveExNet.WaveExControl, the wave-in recorder, and
' TAPIEx.SpectrumViewNet.SpectrumViewCtrl, its spectrum meter), with the members the studio uses.
' It is a stand-in written for this project, not the library. The controls are bound to a sound
' device, which is not to be had here: the recorder keeps its settings and recording state and
' records nothing; the meter draws a plain, empty meter. AboutLicenseKey is only stored.
Namespace TAPIEx.WaveExNet

    Public Class OnDebugArgs
        Inherits EventArgs
    End Class

    Public Class WaveExControl
        Inherits Control

        Public Event OnDebug(Sender As Object, e As OnDebugArgs)
        Public Property AboutLicenseKey As String
        Public Property WaveInDevice As String
        Public Property PlayVolume As Integer
        Public ReadOnly Property IsRecording As Boolean

        ''' <summary>Starts recording from WaveInDevice (to fileName; "" records to no file).</summary>
        Public Sub Record(fileName As String)
            _IsRecording = True
        End Sub

        Public Sub RecordStop()
            _IsRecording = False
        End Sub
    End Class

End Namespace

Namespace TAPIEx.SpectrumViewNet

    Public Class OnPeakArgs
        Inherits EventArgs
    End Class

    Public Class SpectrumViewCtrl
        Inherits Control

        Public Event OnPeak(Sender As Object, e As OnPeakArgs)
        ''' <summary>The recorder whose sound the meter shows.</summary>
        Public Property Source As TAPIEx.WaveExNet.WaveExControl

        Public Sub New()
            DoubleBuffered = True
            BackColor = Color.Black
        End Sub

        ' A plain meter: ten empty segments in ForeColor.
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim w = (Width - 1) / 10.0F
            Using p As New Pen(ForeColor)
                For i = 0 To 9
                    e.Graphics.DrawRectangle(p, i * w + 1, 1, w - 2, Height - 3)
                Next
            End Using
        End Sub
    End Class

End Namespace
