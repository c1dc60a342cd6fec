' Stops a streaming session by resetting capture, timer, player, preview and tab state on the main
' form, ending with a status message that end-of-session actions are in progress. StopStream runs
' each step in its own Try block, so a failure in one step does not keep the later steps from
' running. Failures either pass a short code to ErrorHandler or are ignored silently.
' StreamNow_Click runs Stream and reports any failure with its own code.
Partial Public Class Mainscreen
	Inherits System.Windows.Forms.Form

	Public Sub StopStream()
		Try
			' Any failure in this step is ignored silently rather than reported.
			wavelevel.Isrecording = 0
		Catch ex As Exception

		End Try
		Try
			Me.RegistrationTimer.Enabled = False
			RegistrationTimerActive = 0
		Catch ex As Exception

		End Try
		Try
			' Unchecking automatic capture and disabling its timer together keeps any further
			' external capture from firing after the stop.
			ExternalAutomaticCapture_cbox.CheckState = CheckState.Unchecked
			ExternalTimer_timer.Enabled = False
		Catch
			ErrorHandler("SS001")
		End Try
		Try
			SlideVerificationIndicator.Visible = False
		Catch ex As Exception

		End Try
		Try
			StreamingStatus.ForeColor = Color.Black
			pic.Image = ImageList1.Images(6)
			RunCodeStats("SS8B")
			StreamingStatus.Text = "Stopping, Please Wait..."
			ScreenCapture_btn.Enabled = False
			PowerPointMain_btn.Enabled = False
			RunCodeStats("SSR2")
		Catch
			ErrorHandler("SS002")
		End Try

		RunCodeStats("STS8")
		Try
			StreamingStatus.ForeColor = Color.Black
			StreamingStatus.Text = "Stopping Session..."
		Catch
			ErrorHandler("STA15")
		End Try

		Try
			' The desktop overlay and shim are hidden only for these two profile formats.
			If ProfileFormat = "VDESKTOP" Or ProfileFormat = "ADESKTOP" Then

				VideoDesktopOverlay_picbox.Visible = False
				VideoDesktopShim_panel.Visible = False
			End If
		Catch
			ErrorHandler("STB16")
		End Try

		Try

		Catch
			ErrorHandler("ST16")
		End Try
		Try
			Player.Ctlcontrols.stop()
			Player.close()
		Catch
			ErrorHandler("SS006")
		End Try

		Try
			PreviewPictureBox.Image = Nothing
		Catch
			ErrorHandler("SS008")
		End Try

		Try
			PreviewPictureBox.Image = Nothing
			' The Image is cleared first so that the slide preview background shows through.
			PreviewPictureBox.BackgroundImage = My.Resources.slidepreview
		Catch
			ErrorHandler("SS010")
		End Try

		Try
			If EncoderFailure = 1 Then
				Me.Chat_tab_btn.Enabled = False
				RunCodeStats("REF1")
			End If
		Catch
			ErrorHandler("SS012")
			StatusCode_tb.Refresh()
		End Try
		Try
			' AddTime goes back to zero for the next session.
			AddTime = (TimeValue("00:00:00"))
		Catch
		End Try
		Try
			ScreenCapture_btn.Enabled = False
			PowerPointMain_btn.Enabled = False
		Catch
			ErrorHandler("SS016")
			StatusCode_tb.Refresh()
		End Try
		Try
			RunCodeStats("RCA1")
			If IsCaptioning = 1 Then

				CaptionerTextBox.Text = ""

			End If
		Catch
			ErrorHandler("SS018")
			StatusCode_tb.Refresh()
		End Try
		Try
			PermitExternalCapture = 0
		Catch
		End Try
		Try
			RunCodeStats("R-ST1")
			' The progress bar moves from 0 to 10 around the tab changes.
			ProgressBar.Value = 0
			Try
				sUserInfoMainTab.Enabled = True
				Profile_tab_btn.Enabled = True
			Catch
				ErrorHandler("SS020")
			End Try
			Try
				Chat_tab_btn.Enabled = False
			Catch
				ErrorHandler("SS022")
				StatusCode_tb.Refresh()
			End Try
			ProgressBar.Value = 10
		Catch
			ErrorHandler("SS024")
			StatusCode_tb.Refresh()
		End Try

		Try
			' RecordStop, and Record with an empty string below, run only when both flags are 0.
			If SDisableAudioPreviewing = 0 And SUseExpressionMixer = 0 Then

				WaveExControl2.RecordStop()

			End If

		Catch
			ErrorHandler("SS026")
		End Try
		Try

		Catch
			ErrorHandler("SS028")
		End Try
		Try
			If SDisableAudioPreviewing = 0 And SUseExpressionMixer = 0 Then
				WaveExControl2.Record("")
			End If

		Catch
			ErrorHandler("SS030")
		End Try
		Try
			' After a stop, the form no longer stays above other windows.
			Me.TopMost = False
		Catch
		End Try
		Try
			pic.Image = ImageList1.Images(2)
			StreamingStatus.Text = "Processing End of Session Actions ..."
		Catch
			ErrorHandler("SS040")
		End Try

	End Sub



	''' <summary>
	''' Any exception from Stream is reported as SN1.
	''' </summary>
	Private Sub StreamNow_Click()
		Try
			Stream()
		Catch
			ErrorHandler("SN1")
		End Try
	End Sub

End Class
