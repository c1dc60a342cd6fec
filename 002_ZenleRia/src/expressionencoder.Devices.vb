' Fills the main screen's audio, video and external capture pickers from the Expression Encoder
' device lists, then picks a selection for each in stages: first item, then known camera names,
' then the saved device names, with each later match overriding an earlier one. Each stage sits in
' its own Try, so a failure in one is either swallowed or passed to ErrorHandler with a code, and
' the next stage still runs. The FoundSaved flags start at 0 and become 1 only when a saved name
' is matched. DetermineIfPro sets ExpressionIsPro from the encoder SKU in Settings.
Imports System.Collections.ObjectModel
Imports Microsoft.Expression.Encoder
Imports Microsoft.Expression.Encoder.Devices

Partial Module expressionencoder
    Public Sub Devices()
        Try
            Try
                RunCodeStats("ESD10")
            Catch ex As Exception

            End Try
            Try
                RunCodeStats("ESD20")

                ' The loop bound calls FindDevices a second time, so it assumes the device count
                ' has not changed since returnValue was filled.
                returnValue = EncoderDevices.FindDevices(EncoderDeviceType.Audio)
                For i = 0 To EncoderDevices.FindDevices(EncoderDeviceType.Audio).Count - 1
                    ' Contains is case-sensitive, so "Line Out" is kept because "Out" is not
                    ' "out", while "Headset (without mic)" is dropped because it contains "out".
                    If returnValue(i).Name.ToString.Contains("Speakers") = False And returnValue(i).Name.ToString.Contains("out") = False And returnValue(i).Name.ToString.Contains("Output") = False Then
                        Mainscreen.cboAudioSource1.Items.Add(returnValue(i).Name.ToString)
                    End If
                Next
            Catch ex As Exception
            End Try
            Try

            Catch ex As Exception

            End Try
            Try
                returnValue = EncoderDevices.FindDevices(EncoderDeviceType.Video)
                For i = 0 To EncoderDevices.FindDevices(EncoderDeviceType.Video).Count - 1
                    ' Every video device is added in order, so i is also its index in
                    ' cboVideoSource1; with no match the number is left as it was, and with
                    ' several matches the last one wins.
                    If returnValue(i).Name.ToString = "Screen Capture Source" Then
                        MSScreenCaptureSourceDeviceNumber = i
                    End If
                    Mainscreen.cboVideoSource1.Items.Add(returnValue(i).Name.ToString)
                Next
            Catch ex As Exception
            End Try

            Try
                'set up the External Capture Device box
                'add all the devices to the config box dropdowns
                Mainscreen.cboExternalCaptureDevices.Items.AddRange(Mainscreen.cboVideoSource1.Items.Cast(Of Object)().ToArray)

                ' Both external pickers get the same items in the same order as cboVideoSource1,
                ' so one index points to the same device in all three.
                Mainscreen.ExternalCaptureDeviceList.Items.AddRange(Mainscreen.cboVideoSource1.Items.Cast(Of Object)().ToArray)
            Catch ex As Exception

            End Try


            Try
                ' On an empty list this assignment throws and the rest of the block is skipped, so
                ' with no audio devices the video and external pickers are not set to 0 here.
                Mainscreen.cboAudioSource1.SelectedIndex = 0
                Mainscreen.cboVideoSource1.SelectedIndex = 0
                Mainscreen.cboExternalCaptureDevices.SelectedIndex = 0
                Mainscreen.ExternalCaptureDeviceList.SelectedIndex = 0

            Catch ex As Exception
                ErrorHandler("FVA1")


            End Try

        Catch ex As Exception

            ErrorHandler("FVA2")
        End Try
        Try
            Try
                RunCodeStats("ESD30")
                ' Each of these three loops walks the whole picker. With no match in the first
                ' loop, the selection is left on the last item. A later loop's match
                ' replaces whatever an earlier loop chose.
                For TempDevice = 0 To Mainscreen.cboVideoSource1.Items.Count - 1

                    ' Setting SelectedIndex on every pass can fire the control's change handlers
                    ' once for each item visited.
                    Mainscreen.cboVideoSource1.SelectedIndex = TempDevice
                    If CStr(Mainscreen.cboVideoSource1.SelectedItem) = "Logitech QuickCam PTZ" Then Exit For

                Next
            Catch ex As Exception

                ErrorHandler("FV1")

            End Try
            Try
                RunCodeStats("ESD40")
                For TempDevice = 0 To Mainscreen.cboVideoSource1.Items.Count - 1
                    If CStr(Mainscreen.cboVideoSource1.Items(TempDevice)) = "1394 Desktop Video Camera" Then
                        Mainscreen.cboVideoSource1.SelectedIndex = TempDevice
                        Exit For
                    End If

                Next
            Catch ex As Exception
                ErrorHandler("FV2")
            End Try
            Try
                For TempDevice = 0 To Mainscreen.cboVideoSource1.Items.Count - 1
                    If CStr(Mainscreen.cboVideoSource1.Items(TempDevice)) = "Osprey-300 Analog Video Device 1" Then
                        Mainscreen.cboVideoSource1.SelectedIndex = TempDevice
                        Exit For
                    End If

                Next
            Catch ex As Exception
                ErrorHandler("FV3")
            End Try

            Try
                ' The flags are reset here, so after this method they reflect only the matches
                ' made below.
                FoundSavedVideoDevice = 0
                FoundSavedAudioDevice = 0
                FoundSavedExternalDevice = 0
            Catch ex As Exception

            End Try


            'LOAD THE SAVED DEVICES
            Try
                Try
                    ' This runs only when no audio device was saved: it stops on the first name
                    ' containing "Microphone", or ends on the last item if none does.
                    If SAudioDevice = "Not Defined" Then
                        RunCodeStats("ESA20")
                        For TempDevice = 0 To Mainscreen.cboAudioSource1.Items.Count - 1
                            Mainscreen.cboAudioSource1.SelectedIndex = TempDevice

                            If (Mainscreen.cboAudioSource1.SelectedItem.ToString.Contains("Microphone")) Then Exit For
                        Next
                    End If
                Catch ex As Exception
                    ErrorHandler("FAA1")
                End Try
                Try
                    RunCodeStats("ESD50")
                    For TempDevice = 0 To Mainscreen.cboVideoSource1.Items.Count - 1

                        ' The saved name must match exactly; with no match the camera-name
                        ' selection stays and FoundSavedVideoDevice stays 0.
                        If CStr(Mainscreen.cboVideoSource1.Items(TempDevice)) = SVideoDevice Then
                            Mainscreen.cboVideoSource1.SelectedIndex = TempDevice
                            FoundSavedVideoDevice = 1
                            Exit For
                        End If

                    Next
                Catch ex As Exception
                    ErrorHandler("UD3")
                End Try
                Try
                    RunCodeStats("ESD60")
                    If SAudioDevice <> "Not Defined" Then

                        ' Unlike the video search, this walk moves the selection as it goes, so
                        ' with items A, B, C and saved name X the picker ends on C and
                        ' FoundSavedAudioDevice stays 0.
                        For TempDevice = 0 To Mainscreen.cboAudioSource1.Items.Count - 1
                            Mainscreen.cboAudioSource1.SelectedIndex = TempDevice
                            If CStr(Mainscreen.cboAudioSource1.SelectedItem) = SAudioDevice Then
                                Mainscreen.cboAudioSource1.SelectedIndex = TempDevice
                                FoundSavedAudioDevice = 1
                                Exit For
                            End If
                        Next
                    End If
                Catch ex As Exception
                    ErrorHandler("UD5")
                End Try

                Try
                    RunCodeStats("ESD65")
                    ' As with audio, a saved name that is not found leaves this picker on its last
                    ' item.
                    For TempDevice = 0 To Mainscreen.cboExternalCaptureDevices.Items.Count - 1


                        Mainscreen.cboExternalCaptureDevices.SelectedIndex = TempDevice

                        If CStr(Mainscreen.cboExternalCaptureDevices.SelectedItem) = SExternalDevice Then
                            Mainscreen.cboExternalCaptureDevices.SelectedIndex = TempDevice
                            FoundSavedExternalDevice = 1
                            Exit For
                        End If
                    Next

                Catch ex As Exception
                    ErrorHandler("UD7")
                End Try
            Catch ex As Exception
                ErrorHandler("UD8")
            End Try
            Try
                Try
                    RunCodeStats("ESD65")
                    ' This searches the second external picker for the same saved name, and a
                    ' match in either picker sets the shared FoundSavedExternalDevice flag to 1.
                    For TempDevice = 0 To Mainscreen.ExternalCaptureDeviceList.Items.Count - 1


                        Mainscreen.ExternalCaptureDeviceList.SelectedIndex = TempDevice

                        If CStr(Mainscreen.ExternalCaptureDeviceList.SelectedItem) = SExternalDevice Then
                            Mainscreen.ExternalCaptureDeviceList.SelectedIndex = TempDevice
                            FoundSavedExternalDevice = 1
                            Exit For
                        End If
                    Next

                Catch ex As Exception
                    ErrorHandler("UD7")
                End Try
                ' The bypass flag is cleared only after all saved selections have been tried.
                ByPassAudioDeviceRefresh = 0
            Catch ex As Exception
                ErrorHandler("ESD72")
            End Try
            Try
                ' This picks the first input pin; if the list is empty, the error is ignored.
                Mainscreen.cboAudioInputPins.SelectedIndex = 0
            Catch ex As Exception

            End Try
        Catch ex As Exception
            ErrorHandler("UD9")
        End Try
    End Sub
    ''' <summary>
    ''' Pro sets ExpressionIsPro to True, while Demo and Free set it to False; any other SKU leaves
    ''' the flag unchanged.
    ''' </summary>
    Public Sub DetermineIfPro()
        Try
            RunCodeStats("EDP10")
            If Settings.EncoderSku = EncoderSku.Pro Then ExpressionIsPro = True : Exit Sub
            If Settings.EncoderSku = EncoderSku.Demo Then ExpressionIsPro = False : Exit Sub
            If Settings.EncoderSku = EncoderSku.Free Then ExpressionIsPro = False : Exit Sub
        Catch ex As Exception
            ErrorHandler("DTPR1")
        End Try
    End Sub
End Module
