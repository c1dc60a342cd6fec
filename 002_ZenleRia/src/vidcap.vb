' A small window shows the video frame and offers a context menu: zoom items rescale the frame,
' corner items move the window to a corner of a fixed 1024x768 area, and start/stop items run
' Mainscreen's streaming handlers. The load handler drops Mainscreen's TopMost, makes this window
' topmost and starts TopMost_timer. Each tick of the timer keeps the window on top while
' wavelevel.Isrecording equals 1, then draws a dark blue outline straight onto the screen. Most
' handlers catch exceptions and discard them silently.
Imports System.Windows.Forms
Partial Public Class vidcap
    ''' <summary>
    ''' With IntPtr.Zero, GetDC returns a device context for the whole screen, and each one obtained
    ''' must be handed back through ReleaseDC.
    ''' </summary>
    Private Declare Function GetDC Lib "user32.dll" Alias "GetDC" _
                    (ByVal hwnd As IntPtr) As IntPtr
    Private Declare Function ReleaseDC Lib "user32.dll" Alias "ReleaseDC" _
    (ByVal hwnd As IntPtr, ByVal hdc As IntPtr) As IntPtr

    Public Sub New()
        InitializeComponent()
        ' The zoom handlers carry no Handles clause, so they are wired only here; adding a Handles
        ' clause as well would run each one twice per click.
        AddHandler Zoom100.Click, AddressOf Zoom100_Click
        AddHandler Zoom75.Click, AddressOf Zoom75_Click
        AddHandler Zoom150.Click, AddressOf Zoom150_Click
        AddHandler Zoom200.Click, AddressOf Zoom200_Click
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Mainscreen.TopMost = False
            Me.TopMost = True
            TopMost_timer.Enabled = True
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ecap_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        Try
            Me.Focus()
        Catch ex As Exception

        End Try
    End Sub

   

    Private Sub Zoom75_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' With a 320x240 frame, 0.75 gives 240x180 and 1.5 gives 480x360.
        ZoomVidcap(0.75)
    End Sub

    Private Sub Zoom100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ZoomVidcap(1)
    End Sub

    Private Sub Zoom150_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ZoomVidcap(1.5)
    End Sub

    Private Sub Zoom200_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ZoomVidcap(2)
    End Sub

    ''' <summary>
    ''' Scales the video frame from Vidcapsize, the frame's 100% size, kept the first time it is
    ''' zoomed; the window (AutoSize, GrowAndShrink) follows the frame.
    ''' </summary>
    Private Sub ZoomVidcap(ByVal Factor As Double)
        Try
            ' The size is saved only on the first zoom, so zooms do not compound: after 2 then
            ' 1.5, a 320x240 frame is 480x360, not 960x720, and Zoom100 restores it.
            If Vidcapsize.IsEmpty Then Vidcapsize = vidcapFrame.Size
            vidcapFrame.Size = New Size(CInt(Vidcapsize.Width * Factor), CInt(Vidcapsize.Height * Factor))
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub
    Private Sub BottomRightToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BottomRightToolStripMenuItem.Click
        Try
            ' Corner positions assume a 1024x768 screen and never read the real bounds; a window
            ' 300 high gets Top = 468.
            Me.Top = 768 - Me.Height
            Me.Left = 1024 - Me.Width
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Minimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Minimize.Click
        Try
            Me.WindowState = FormWindowState.Minimized
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TopRightToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TopRightToolStripMenuItem.Click
        Try
            Me.Top = 0
            Me.Left = 1024 - Me.Width
        Catch ex As Exception

        End Try
    End Sub

   
    Private Sub TopLeftToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TopLeftToolStripMenuItem.Click
        Try
            Me.Top = 0
            Me.Left = 0
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BottomLeftToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BottomLeftToolStripMenuItem.Click
        Try
            Me.Top = 768 - Me.Height
            Me.Left = 0
        Catch ex As Exception

        End Try
    End Sub

    Private Sub vidcapFrame_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles vidcapFrame.Click
        Try
            ' A click on the video frame minimizes this window.
            Me.WindowState = FormWindowState.Minimized
        Catch ex As Exception

        End Try
    End Sub

    Public Sub StartRecordingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartRecording.Click
        Try
            ' Mainscreen is minimized, and its StartStreaming handler is called directly with its
            ' own button as sender.
            Mainscreen.WindowState = FormWindowState.Minimized
            Mainscreen.StartStreaming_Click(Mainscreen.StartStreaming, e)
        Catch ex As Exception

        End Try
    End Sub

    Public Sub StopRecordingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopRecording.Click
        Try
            ' Stopping reverses the start: Mainscreen is maximized before its StopStreaming
            ' handler runs.
            Mainscreen.WindowState = FormWindowState.Maximized
            Mainscreen.StopStreaming_Click(Mainscreen.StopStreaming, e)
        Catch ex As Exception

        End Try
    End Sub

   
    Private Sub TopMost_timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TopMost_timer.Tick
        Try
            ' Outside recording this leaves TopMost as it is.
            If (wavelevel.Isrecording = 1) Then
                Me.TopMost = True
            End If
        Catch ex As Exception

        End Try
        Try
            ' The outline is drawn on the screen's device context, not on any window, so it is
            ' painted again on every tick.
            Dim hdc As IntPtr = GetDC(IntPtr.Zero)
            Try
                Dim g As Graphics = Graphics.FromHdc(hdc)
                Try
                    ' Because DrawRectangle spans width+1 pixels, this covers x 0 to 1025 and y 0
                    ' to 769, one pixel past each edge of the 1024x768 area.
                    g.DrawRectangle(Pens.DarkBlue, 0, 0, 1025, 769)
                Finally
                    g.Dispose()
                End Try
            Finally
                ' The Graphics is disposed in the inner Finally before this ReleaseDC call, so the
                ' DC is still valid while drawing ends.
                ReleaseDC(IntPtr.Zero, hdc)
            End Try
        Catch ex As Exception

        End Try
    End Sub
End Class
