' Turns the recorded stream_001.wmv in the folder selected in the preview list into podcast files.
' PrepareFileConversion runs on the UI thread. It checks that the source file exists, locks the
' upload buttons and starts CreatePodcastLocalThreadTask on a background thread. It then pumps
' window messages until that thread finishes and unlocks the buttons. The worker shares
' PodcastSourceFileLocation, SourceWidth, SourceHeight and IsPreparingPodcast with the rest of the
' program through module-level state. Depending on the flags, the worker writes an MP3 and an MP4
' in the same folder. The MP4 comes either from the MediaHandler ffmpeg wrapper plus qt-faststart,
' or from an Expression Encoder job when ExpressionIsPro is set.
Imports System.IO
Imports ZenleRia.My.Resources
Imports System.Management
Imports Microsoft.Expression.Encoder
Imports Microsoft.Expression.Encoder.Live
Imports Microsoft.Expression.Encoder.Devices
Imports Microsoft.Expression.Encoder.Configuration
Imports Microsoft.Expression.Encoder.Profiles
Imports System.Threading
Imports System.Data.OleDb


Imports ZenleRia.DirectShowLib
Imports System.Runtime.InteropServices
Imports ZenleRia.DirectShowLib.SES
Module ffmpeg


    Public Sub PrepareFileConversion()
        Try
            ' The trailing backslash matters, because every later path is built by appending a
            ' bare file name to this folder.
            PodcastSourceFileLocation = Mainscreen.PreviewDirListBox1.Path & "\"
        Catch ex As Exception

        End Try
        Try
            ' Without stream_001.wmv there is nothing to convert. The user must close the notice
            ' (FormResponse reaching 1) before the method returns without starting a thread.
            If Not FileExists(PodcastSourceFileLocation & "stream_001.wmv") Then
                FormResponse = -9999
                OpenMessageBox("Mainscreen", "", "A Stream file does not exist in this folder. Please select a correct folder.", 0, 1)
                Do Until FormResponse = 1
                    Mainscreen.Update()
                    Sleep(1)
                Loop
                Exit Sub
            End If
        Catch ex As Exception

        End Try
        Try
            Mainscreen.ManualUploadFilename_txt.Text = "Preparing Podcast/Flash..."
            Mainscreen.ManualUploadFilename_txt.BackColor = Color.Orange
        Catch ex As Exception

        End Try

        Try
            Mainscreen.CreateLocalPodcast_btn.Enabled = False
            Mainscreen.UploadWebcastManual_btn.Enabled = False
        Catch ex As Exception

        End Try
        Try
            renderthread = New System.Threading.Thread(AddressOf CreatePodcastLocalThreadTask)
            ' A background thread, so it does not keep the process alive if the application closes
            ' during a conversion.
            renderthread.IsBackground = True
            renderthread.Start()
        Catch ex12 As Exception
            Mainscreen.CreateLocalPodcast_btn.Enabled = True
        End Try

        Try
            IsPreparingPodcast = True
            ' Pumps DoEvents while the worker runs, so the window stays responsive even though
            ' this method does not return until conversion ends.
            Do While renderthread.IsAlive
                My.Application.DoEvents()
            Loop
            Mainscreen.CreateLocalPodcast_btn.Enabled = True
            Mainscreen.UploadWebcastManual_btn.Enabled = True
            Mainscreen.ManualUploadFilename_txt.Text = "Conversion Complete"
            IsPreparingPodcast = False
        Catch ex13 As Exception
            ' If the wait loop throws, the flag and the create button are still reset, so the UI
            ' is not left locked.
            IsPreparingPodcast = False
            Mainscreen.CreateLocalPodcast_btn.Enabled = True
        End Try

        Try
            Mainscreen.ManualUploadFilename_txt.BackColor = Color.White
            Mainscreen.UploadWebcastManual_btn.Enabled = True
        Catch ex As Exception

        End Try
    End Sub

    Public Sub CreatePodcastLocalThreadTask()

        Dim ffmpegw As MediaHandler = New MediaHandler
        Dim ffmpegw2 As MediaHandler = New MediaHandler
        Dim folderp As String = AppPathy & "ffmpeg\presets\"

        Try
        Catch ex As Exception

        End Try

        Try
            ffmpegw.InputPath = PodcastSourceFileLocation
            ffmpegw.OutputPath = PodcastSourceFileLocation

        Catch ex As Exception

        End Try

        Try

            ' Overwrites any existing details.html with a copy of podcastdetails.html in the same
            ' folder.
            File.Copy(ffmpegw.OutputPath & "podcastdetails.html", ffmpegw.OutputPath & "details.html", True)

        Catch ex As Exception

        End Try

        Try
            ' Old outputs are removed first, so a file left from an earlier run cannot be mistaken
            ' for this run's result. File.Delete does not fail when the file is absent.
            File.Delete(ffmpegw.OutputPath & "stream_001.mp4")
        Catch ex As Exception

        End Try

        Try
            File.Delete(ffmpegw.OutputPath & "stream_002.mp4")
        Catch ex As Exception

        End Try

        Try
            File.Delete(ffmpegw.OutputPath & "stream_001.mp3")
        Catch ex As Exception

        End Try

        Try
            ffmpegw.FLVToolPath = AppPathy & "\ffmpeg\"
            ffmpegw.FFMPEGPath = AppPathy & "\ffmpeg\ffmpeg.exe"
            ffmpegw.MP4BoxPath = AppPathy & "\ffmpeg\MP4Box.exe"
        Catch ex As Exception

        End Try


        Try
            ffmpegw2.FLVToolPath = AppPathy & "\ffmpeg\"
            ffmpegw2.FFMPEGPath = AppPathy & "\ffmpeg\ffmpeg.exe"
        Catch ex As Exception
            errorhandling.ErrorHandler("CPD0A")
        End Try

        Try
            ' Optional audio track: stereo, 44100 Hz and 128 kbps, written as stream_001.mp3 next
            ' to the source.
            If SGenerateMP3 = 1 Then
                ffmpegw2.InputPath = PodcastSourceFileLocation
                ffmpegw2.OutputPath = PodcastSourceFileLocation
                ffmpegw2.FFMPEGPath = AppPathy & "\ffmpeg\ffmpeg.exe"
                ffmpegw2.FileName = "stream_001.wmv"
                ffmpegw2.OutputFileName = "stream_001.mp3"
                ffmpegw2.Audio_Bitrate = 128
                ffmpegw2.Audio_SamplingRate = 44100
                ffmpegw2.Channel = 2
                ffmpegw2.Encode_MP3()
                ffmpegw2 = Nothing
            End If
        Catch ex As Exception
            Mainscreen.CreateLocalPodcast_btn.Enabled = True

            errorhandling.ErrorHandler("CPD02")
        End Try

        Try

        Catch ex As Exception

        End Try

        Try
            ' The non-Pro path probes the source size, encodes an intermediate stream_002.mp4, and
            ' finishes it with qt-faststart below.
            If Not ExpressionIsPro Then


                ffmpegw.FFMPEGPath = AppPathy & "\ffmpeg\ffmpeg.exe"
                ffmpegw.FileName = "stream_001.wmv"
                Dim vinfo As VideoInfo = New VideoInfo

                Try
                    vinfo = ffmpegw.Get_Info()
                    ' If probing throws, SourceWidth and SourceHeight keep whatever values they
                    ' held before this call.
                    SourceWidth = vinfo.Width
                    SourceHeight = vinfo.Height
                Catch ex As Exception

                End Try

                ffmpegw.InputPath = PodcastSourceFileLocation
                ffmpegw.OutputPath = PodcastSourceFileLocation
                ' The base name and extension are set separately, so the wrapper writes
                ' stream_002.mp4. That name is the one qt-faststart reads later.
                ffmpegw.OutputFileName = "stream_002"
                ffmpegw.OutputExtension = ".mp4"
                ffmpegw.Channel = 2
                ffmpegw.Audio_SamplingRate = 44100
                ffmpegw.FrameRate = 15
                ffmpegw.Audio_Bitrate = 80
                Try
                    ffmpegw.Width = SourceWidth
                    ffmpegw.Height = SourceHeight
                Catch ex As Exception
                    ffmpegw.Width = 320
                    ffmpegw.Height = 240
                End Try

                ffmpegw.Video_Bitrate = 400
                ffmpegw.MaxQuality = False

                ffmpegw.ACodec = "libfaac"
                ffmpegw.VCodec = "libx264"

                Try
                    ' The bitrate follows the frame size. For example, 640x480 exceeds 320x240 and
                    ' gets 600 kbps, while 320x240 passes neither test and gets 400 kbps.
                    If SourceWidth > 320 Or SourceHeight > 240 Then
                        ffmpegw.Video_Bitrate = 600
                        ffmpegw.Encode_MP4()
                    Else
                        ffmpegw.Video_Bitrate = 400
                        ffmpegw.Encode_MP4()
                    End If
                Catch ex As Exception
                    errorhandling.ErrorHandler("CPD04")
                End Try

            End If
        Catch ex As Exception
            errorhandling.ErrorHandler("CPD05")
        End Try
        Try


            ' The Pro path encodes straight to stream_001.mp4 with Expression Encoder, so no
            ' faststart pass or intermediate file is used.
            If ExpressionIsPro Then
                Dim podjob As New Job


                Dim podclip As New MediaItem(PodcastSourceFileLocation & "stream_001.wmv")
                podclip.OutputFormat = New MP4OutputFormat
                ' Used below as the key frame distance, so a key frame is placed every 15 seconds.
                Dim newkeyframe As TimeSpan = TimeSpan.FromSeconds(15)

                Dim exp8641vid As Profiles.ConstantBitrate = New Profiles.ConstantBitrate(500)
                Dim exp8642vid As Profiles.ConstantBitrate = New Profiles.ConstantBitrate(700)
                Dim exp8641aud As Profiles.ConstantBitrate = New Profiles.ConstantBitrate(128)

                podclip.OutputFileName = "stream_001.mp4"
                Dim timputsize As Size
                timputsize.Width = podclip.VideoSize.Width
                timputsize.Height = podclip.VideoSize.Height


                podclip.OutputFormat.VideoProfile = New HighH264VideoProfile
                podclip.OutputFormat.AudioProfile = New AacAudioProfile
                podclip.OutputFormat.VideoProfile.FrameRate = podclip.OriginalFrameRate
                ' The output keeps the source frame size and frame rate read from the media item.
                podclip.OutputFormat.VideoProfile.Size = timputsize
                podclip.OutputFormat.VideoProfile.KeyFrameDistance = newkeyframe
                ' With CreateSubfolder off, the output lands directly in the source folder under
                ' the name set on the item.
                podjob.CreateSubfolder = False
                podjob.DefaultMediaOutputFileName = podclip.OutputFileName

                podjob.OutputDirectory = PodcastSourceFileLocation

                Try

                    ' SourceWidth is not probed on this path, so it holds the value last assigned
                    ' elsewhere. At 320 or less, video gets 500 kbps, and above that it gets 700
                    ' kbps. Audio gets 128 kbps either way.
                    If SourceWidth <= 320 Then
                        podclip.OutputFormat.VideoProfile.Bitrate = exp8641vid
                        podclip.OutputFormat.AudioProfile.Bitrate = exp8641aud

                        podjob.MediaItems.Add(podclip)
                        podjob.MediaItems.Item(0).OutputFileName = podclip.OutputFileName

                    Else

                        podclip.OutputFormat.VideoProfile.Bitrate = exp8642vid
                        podclip.OutputFormat.AudioProfile.Bitrate = exp8641aud

                        podjob.MediaItems.Add(podclip)
                        podjob.MediaItems.Item(0).OutputFileName = podclip.OutputFileName
                    End If


                Catch ex As Exception
                    errorhandling.ErrorHandler("CPE05")
                End Try
                podjob.Encode()
            End If
        Catch ex As Exception
            errorhandling.ErrorHandler("CPE06")
        End Try

        Try
            If Not ExpressionIsPro Then
                Dim faststartOk As Boolean = False
                Try
                    Dim psi As New ProcessStartInfo()
                    psi.FileName = AppPathy & "\ffmpeg\qt-faststart.exe"
                    ' qt-faststart reads stream_002.mp4 and writes stream_001.mp4 with the index
                    ' moved to the front, which lets players start before the whole file has
                    ' downloaded. Both paths are quoted to allow spaces.
                    psi.Arguments = """" & ffmpegw.OutputPath & "stream_002.mp4" & """" & " " & """" & ffmpegw.OutputPath & "stream_001.mp4" & """"
                    psi.WindowStyle = System.Diagnostics.ProcessWindowStyle.Hidden
                    Dim procs As Process = Process.Start(psi)
                    procs.WaitForExit()
                    ' Only a zero exit code counts as success. Any other result, including an
                    ' exception, leaves faststartOk False.
                    faststartOk = (procs.ExitCode = 0)
                    procs.Close()
                Catch ex As Exception
                    errorhandling.ErrorHandler("CPD06")
                End Try

                Try
                    Delay(3)

                Catch ex As Exception

                End Try


                Try
                    ' The intermediate file is removed only after a successful faststart pass.
                    ' Otherwise stream_002.mp4 is kept as the only MP4 output.
                    If faststartOk Then
                        File.Delete(ffmpegw.OutputPath & "stream_002.mp4")
                    End If
                Catch ex As Exception
                    errorhandling.ErrorHandler("CPD08")
                End Try


                Try
                    ffmpegw = Nothing
                    ffmpegw2 = Nothing

                Catch ex As Exception
                    errorhandling.ErrorHandler("CPD10")
                End Try
            End If

        Catch ex As Exception
            IsPreparingPodcast = False
            errorhandling.ErrorHandler("CPD12")
        End Try


    End Sub

End Module
