' Stand-in for the VU meter control library (VU_MeterLibrary.VuMeter), with the members the studio
' uses. It is a stand-in written for this project, not the library: a plain control that draws a
' bar for Level (0 to 100).
Namespace VU_MeterLibrary

    Public Class VuMeter
        Inherits Control

        Private _level As Integer

        Public Sub New()
            DoubleBuffered = True
            BackColor = Color.Black
            ForeColor = Color.LimeGreen
        End Sub

        Public Property Level As Integer
            Get
                Return _level
            End Get
            Set(value As Integer)
                _level = Math.Max(0, Math.Min(100, value))
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Using b As New SolidBrush(ForeColor)
                If Width >= Height Then
                    e.Graphics.FillRectangle(b, 0, 0, Width * _level \ 100, Height)
                Else
                    e.Graphics.FillRectangle(b, 0, Height - Height * _level \ 100, Width, Height * _level \ 100)
                End If
            End Using
        End Sub
    End Class

End Namespace
