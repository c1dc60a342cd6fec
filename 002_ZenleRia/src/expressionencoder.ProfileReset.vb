' Rebuilds the live encoding setup after the user changes the profile or capture device, and holds
' a few small metadata and credential types. ProfileDeviceChangeReset disables Start Streaming,
' saves the current ProfileFormat in TempProfileFormat, and then calls
' ExpressionIdentifyProfileFormat. It swaps the preview image and returns early when nothing
' changed. Otherwise it stops both encoder jobs, detaches the local publisher and re-enables the
' capture device. Every step has its own Try, so one failing step does not stop the steps after
' it. MarkerEncodeCompleted only raises the MarkerJobCompleted flag, which other code can poll.
Imports ZenleRia.My.Resources
Imports System.Management
Imports Microsoft.Expression.Encoder
Imports Microsoft.Expression.Encoder.Live
Imports Microsoft.Expression.Encoder.Devices
Imports Microsoft.Expression.Encoder.Configuration
Imports Microsoft.Expression.Encoder.Profiles
Imports System.Data.OleDb
Imports Microsoft.Win32
Imports ZenleRia.MediaHandlerPro
Imports System.Drawing.Imaging

Imports ZenleRia.DirectShowLib
Imports System.Runtime.InteropServices
Imports ZenleRia.DirectShowLib.SES

Partial Module expressionencoder

    ''' <summary>
    ''' Has the EncodeCompleted handler signature and does nothing but set the shared
    ''' MarkerJobCompleted flag to True.
    ''' </summary>
    Public Sub MarkerEncodeCompleted(ByVal sender As Object, ByVal e As EncodeCompletedEventArgs)
        MarkerJobCompleted = True
    End Sub

    ''' <summary>
    ''' Start Streaming is disabled on entry and is turned back on at every normal exit: the early
    ''' return and the last step.
    ''' </summary>
    Public Sub ProfileDeviceChangeReset()
        Try

            Try
                Mainscreen.StartStreaming.Enabled = False
            Catch ex As Exception

            End Try
            Try
                Mainscreen.StatusCode_tb.Text = "00"

            Catch ex As Exception

            End Try

            Try
                ' Taken before ExpressionIdentifyProfileFormat runs, so every later comparison
                ' against ProfileFormat sees the format from before that call.
                TempProfileFormat = ProfileFormat
            Catch ex As Exception

            End Try

            Try
                ExpressionIdentifyProfileFormat()
            Catch ex As Exception

            End Try

            Try
                ' The external video window is closed only when leaving the VDESKTOP format with
                ' SExternalVideoWindow set to 1. Staying on VDESKTOP keeps it open.
                If Not ProfileFormat = "VDESKTOP" And TempProfileFormat = "VDESKTOP" And SExternalVideoWindow = 1 Then
                    vidcap.Close()
                End If
            Catch ex As Exception

            End Try

            Try
                AudioDevice1 = CStr(Mainscreen.cboAudioSource1.SelectedItem)
            Catch ex As Exception
                ErrorHandler("ASSC2")
            End Try

            If AudioDeviceChanged = 1 Then
                Try
                    AudioDeviceChanged = 1
                    Try

                        If SDisableAudioPreviewing = 0 Then
                            Try

                            Catch ex As Exception
                                errorhandling.ErrorHandler("ASC10")
                            End Try


                            Try

                            Catch ex As Exception
                                errorhandling.ErrorHandler("ASC11")
                            End Try


                        End If
                    Catch ex As Exception
                        errorhandling.ErrorHandler("ASC12")
                    End Try

                    Try
                        If SDisableAudioPreviewing = 0 Then


                        End If
                    Catch ex As Exception
                        errorhandling.ErrorHandler("ASC12")
                    End Try

                Catch ex As Exception
                    errorhandling.ErrorHandler("ACC01")
                End Try
            End If

            Try
                ' Image 1 is shown first as a neutral state. The branch below replaces it with
                ' image 14 for the two audio-only formats, AUDIO and ADESKTOP.
                Mainscreen.Panel_Preview.BackgroundImage = ImageList1.Images(1)
                Mainscreen.Panel_Preview.Refresh()
                Try

                    If ProfileFormat = "AUDIO" Or ProfileFormat = "ADESKTOP" Then
                        Mainscreen.Panel_Preview.BackgroundImage = ImageList1.Images(14)
                        Mainscreen.Panel_Preview.Refresh()
                    Else
                        Mainscreen.Panel_Preview.BackgroundImage = ImageList1.Images(1)
                        Mainscreen.Panel_Preview.Refresh()

                    End If
                Catch ex As Exception

                End Try

                Try
                    ' Same format and neither device flag raised means the encoders can keep
                    ' running, so streaming is re-enabled and the teardown below is skipped.
                    If TempProfileFormat = ProfileFormat And AudioDeviceChanged = 0 And VideoDeviceChanged = 0 Then
                        Mainscreen.StartStreaming.Enabled = True
                        Exit Sub
                    End If
                Catch ex As Exception

                End Try


            Catch ex As Exception

            End Try


            Try
                If encoderjob.IsCapturing Then
                    encoderjob.StopEncoding()
                    ' Busy-waits and repaints the main screen until the job reports it has
                    ' stopped, so the publisher is not removed from a job that is still capturing.
                    Do While encoderjob.IsCapturing
                        Mainscreen.Update()
                    Loop
                End If
            Catch ex As Exception
                errorhandling.ErrorHandler("PDC05")
            End Try

            Try
                If encoderdesktopjob.IsCapturing Then
                    encoderdesktopjob.StopEncoding()
                End If
                ' This wait runs even when the If above did not call StopEncoding. In that case
                ' IsCapturing is already False and the loop ends at once.
                Do While encoderdesktopjob.IsCapturing
                    Mainscreen.Update()
                Loop
            Catch ex As Exception

            End Try
            Try
                encoderjob.PublishFormats.Remove(localoutputFormatPublisher)
            Catch ex As Exception
                errorhandling.ErrorHandler("PDC02")
            End Try


            Try
                ' Going from AUDIO to VIDEO after the encoder has run forces a modal notice.
                ' FormResponse is reset to -9999 first, and the loop then repaints until something
                ' sets it to 1.
                If TempProfileFormat = "AUDIO" And ProfileFormat = "VIDEO" And HasRunEncoder = 1 Then
                    FormResponse = -9999
                    OpenMessageBox("Mainscreen", "", "ZenleRia must be restated when switching from Audio to Video profiles", 0, 1)
                    Do Until FormResponse = 1
                        Mainscreen.Update()
                        Sleep(1)
                    Loop
                End If
            Catch ex As Exception
                errorhandling.ErrorHandler("PDC0A")
            End Try
            Try
                ' Cleared so the AUDIO-to-VIDEO notice above is only shown again after the encoder
                ' runs again.
                HasRunEncoder = 0
            Catch ex As Exception

            End Try

            Try
                ExpressionEnableCaptureDevice()
            Catch ex As Exception

            End Try

            Try
                Mainscreen.StartStreaming.Enabled = True
            Catch ex As Exception

            End Try

        Catch ex As Exception
            ' Catches anything that escapes the inner handlers and logs it under one code.
            errorhandling.ErrorHandler("CDC02")
        End Try
    End Sub


    <Flags()> _
    Public Enum AcquireCredentialModes
        None = 0
        ClearText = 1
        Proxy = 2
    End Enum

    <Serializable()> _
    Public Structure MetadataName
        Public Title As String
        Public Copyright As String
        Public Author As String
        Public Rating As String
    End Structure

    Public NotInheritable Class MetadataNames

    End Class

    Public NotInheritable Class PrxParser

    End Class
End Module
