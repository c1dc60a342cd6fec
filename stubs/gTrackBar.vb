' Stand-in for the gTrackBar control library (namespace gTrackBar, class gTrackBar), with the members
' the studio uses. It is a stand-in written for this project, not the library: a real track bar built
' on the Windows Forms TrackBar (Value, Minimum, Maximum, ValueChanged, mouse and double-click events).
Namespace gTrackBar

    Public Class gTrackBar
        Inherits TrackBar

        ' Range 0 to 100 unless the form sets another (the mixer slider is read as Value / 100).
        Public Sub New()
            Maximum = 100
            TickFrequency = 10
            SetStyle(ControlStyles.StandardClick Or ControlStyles.StandardDoubleClick, True)
        End Sub
    End Class

End Namespace
