' Tears down a streaming session when the stop button is clicked and puts the form back into a
' state where a new session can start. Each step has its own Try block, so a failing step is
' either ignored or reported with a short error code, and the later steps still run. StartBrowser
' opens a given URL through the shell.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Expression.Encoder.Live

Partial Public Class Mainscreen
    Inherits System.Windows.Forms.Form

    ' Stop streaming without causing stream to be stopped, and get to restart. 

    Sub StopStreaming_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles StopStreaming.Click

        Try
            TopMost = False
        Catch Ex1 As Exception
        End Try


        Try
            ' A new delegate to the same method and target matches the one that was added, so this
            ' detaches it and stops further status callbacks.
            RemoveHandler expressionencoder.encoderjob.Status, New EventHandler(Of EncodeStatusEventArgs)(AddressOf expressionencoder.EncoderJobStatus)
        Catch Ex1 As Exception
        End Try


        Try
            ErrorTimer.Enabled = False
        Catch Ex1 As Exception
        End Try
        Try
            SlideVerificationIndicator.Visible = False
        Catch Ex1 As Exception
        End Try

        Try
            ' The VU meter is left running when audio previewing is enabled and the mixer is in
            ' use.
            If settingsmanagement.SDisableAudioPreviewing = 1 Or settingsmanagement.SUseExpressionMixer = 0 Then
                VolumeLevelTimer.Enabled = False	 ' stop the VU meter
            End If
        Catch Ex1 As Exception

        End Try
        Try
            ' The encoder is stopped here only when not live, or live without the ZenleRia
            ' service. The background thread keeps the UI responsive and does not keep the process
            ' alive on exit.
            If (wavelevel.LiveWebcast = 0) Or (wavelevel.LiveWebcast = 1 And settingsmanagement.SUseZenleRiaService = 0) Then
                wavelevel.renderthread = New System.Threading.Thread(AddressOf expressionencoder.StopEncoderThreadTask)
                wavelevel.renderthread.IsBackground = True
                wavelevel.renderthread.Start()
            End If
        Catch Ex1 As Exception
        End Try

        Try
            StopStreaming.Enabled = False
        Catch Ex1 As Exception

        End Try
        Try
            pic.Image = ImageList1.Images.Item(6)
            StreamingStatus.Text = "Stopping Session"
        Catch Ex1 As Exception
            ' The STP10 code is reported only if setting the image or the status text throws.
            errorhandling.ErrorHandler("STP10")
            StatusCode_tb.Refresh()
        End Try
        Try
            HeartbeatTimer.Enabled = False
        Catch Ex1 As Exception
        End Try
        Try
            ' StopStream runs before PostStreamActions. Each reports its own error code, so a
            ' failure in one does not skip the other.
            StopStream()
        Catch Ex1 As Exception
            errorhandling.ErrorHandler("STP01")
        End Try


        Try
            PostStreamActions()
        Catch Ex1 As Exception
            errorhandling.ErrorHandler("SS041")
        End Try

        Try
            ' The device, video and configuration controls are re-enabled only after teardown, so
            ' a restart begins from a stopped stream.
            Devices_btn.Enabled = True
            ShowVideo.Enabled = True
            Config_btn.Enabled = True
        Catch Ex1 As Exception
        End Try

        Try

            VideoDesktopOverlay_picbox.Visible = False
            VideoDesktopShim_panel.Visible = False
        Catch Ex1 As Exception

        End Try

    End Sub

    Sub StartBrowser(ByRef URL As String)
        Try
            ' The URL is kept in the shared field before the launch, and it stays there even if
            ' Process.Start fails.
            wavelevel.myTargetURL = URL
            Process.Start(wavelevel.myTargetURL)
        Catch Ex1 As Exception
            errorhandling.ErrorHandler("SBRW01")
        End Try
    End Sub

End Class
