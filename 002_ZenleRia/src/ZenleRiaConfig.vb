' A settings dialog that is shown over Mainscreen and keeps it disabled while open. On load it
' shows DNS addresses and calls OpenConfig. Cancel asks for confirmation and then hands control
' back to Mainscreen. Save first checks that each of four password pairs matches its verify box
' and then asks for confirmation. It then copies values from Mainscreen into the S-prefixed
' settings, writes the config and XML settings, and reads them back. Finally it rebuilds audio
' previewing when needed and closes. Every dialog uses the same handshake: it sets FormResponse to
' 9999, opens a message box, and polls until FormResponse becomes 0 or 1.
Partial Friend Class ZenleRiaConfig
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Closes without saving only when the user confirms; a response of 0 leaves the dialog open
    ''' with its edits intact.
    ''' </summary>
    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
        Try
        Catch ex As Exception

        End Try

        ' 9999 matches neither answer, so the wait loop below cannot end until a new response of 0
        ' or 1 is stored.
        FormResponse = 9999
        OpenMessageBox("Configure", "", "Exit without saving changes?", 1, 1)
        ' The loop calls Update so the form keeps repainting and sleeps 1 ms per pass to yield the
        ' CPU while the message box is up.
        While FormResponse <> 1 And FormResponse <> 0
            Me.Update()
            Sleep(1)
        End While
        If FormResponse = 0 Then
            Exit Sub
        End If


        ' Load disabled Mainscreen, so it must be enabled and shown again before this form closes,
        ' or the main window stays unusable.
        Try
            Mainscreen.Enabled = True
            Mainscreen.Show()
        Catch ex As Exception
        End Try
        Try
            [Close]()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Hides the form but leaves it loaded instead of closing it.
    ''' </summary>
    Private Sub Exit_Click()
        Try
            Me.Visible = False
        Catch ex As Exception

        End Try
    End Sub
    Private Sub StreamulatorConfig_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            ' Disabling Mainscreen keeps the user from working in the main window while settings
            ' are edited.
            Mainscreen.Enabled = False
            CenterToParent()
        Catch ex As Exception

        End Try
        Try
            ' Each step has its own Try, so a failure here is reported with its own code and
            ' OpenConfig still runs.
            DisplayDnsAddresses()
        Catch ex As Exception
            ErrorHandler("CDNS1")
        End Try
        Try
            OpenConfig()
        Catch ex As Exception
            ErrorHandler("COPC1")
        End Try
    End Sub
    ''' <summary>
    ''' Nothing is written until all four password pairs match and the user confirms.
    ''' </summary>
    Private Sub Save_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Save.Click
        Try
            ' On a mismatch the user sees a notice and the handler returns, so no setting is saved
            ' and the dialog stays open for correction.
            If FTPAccountPassword_tbox.Text <> FTPAccountPassword_verify_tbox.Text Then
                FormResponse = 9999
                OpenMessageBox("Configure", "", "The FTP Passwords Do Not Match.", 0, 1)
                While FormResponse <> 1 And FormResponse <> 0
                    Me.Update()
                    Sleep(1)
                End While
                Exit Sub
            End If
        Catch ex As Exception
        End Try

        Try
            If SMTPPassword_tbox.Text <> SMTPPassword_verify_tbox.Text Then
                FormResponse = 9999
                OpenMessageBox("Configure", "", "The SMTP Passwords Do Not Match.", 0, 1)
                While FormResponse <> 1 And FormResponse <> 0
                    Me.Update()
                    Sleep(1)
                End While
                Exit Sub
            End If
        Catch ex As Exception
        End Try

        Try
            If PublishPointPassword_tbox.Text <> PublishPointPassword_verify_tbox.Text Then
                FormResponse = 9999
                OpenMessageBox("Configure", "", "The WMS Publishing Point Passwords Do Not Match.", 0, 1)
                While FormResponse <> 1 And FormResponse <> 0
                    Me.Update()
                    Sleep(1)
                End While
                Exit Sub
            End If
        Catch ex As Exception
        End Try

        Try
            If XarchiverPassword_tbox.Text <> XarchiverPassword_verify_tbox.Text Then
                FormResponse = 9999
                OpenMessageBox("Configure", "", "The ZenleRia Server Passwords Do Not Match.", 0, 1)
                While FormResponse <> 1 And FormResponse <> 0
                    Me.Update()
                    Sleep(1)
                End While
                Exit Sub
            End If
        Catch ex As Exception
        End Try

        Try
            FormResponse = 9999
            ' A response of 0 cancels the save and keeps this dialog open.
            OpenMessageBox("Configure", "", "Are You Sure You Want to Save these Changes? A restart will be required.", 1, 1)
            While (FormResponse <> 1) And (FormResponse <> 0)
                Me.Update()
                Sleep(1)
            End While
            If FormResponse = 0 Then
                Try
                    Me.Enabled = True
                Catch ex As Exception
                End Try
                Exit Sub
            End If
            Try
                Try
                    ' The values are read from Mainscreen controls, not from this form, so they
                    ' are saved together with the configuration.
                    SPresenterName = Mainscreen.PresenterName_tbox.Text
                Catch ex As Exception
                    ErrorHandler("SAVC1")
                End Try
                Try
                    SWebcastTitle = Mainscreen.Text
                Catch ex As Exception
                    ErrorHandler("SAVC2")
                End Try
                Try
                    SUserName = Mainscreen.UserName_tbox.Text
                Catch ex As Exception
                    ErrorHandler("SAVC3")
                End Try
                Try
                    SPresenterEmail = Mainscreen.EmailAddress_tbox.Text
                Catch ex As Exception
                    ErrorHandler("SAVC4")
                End Try
                Try
                    SRemoteFolder = Mainscreen.WebcastFolder_tbox.Text
                Catch ex As Exception
                    ErrorHandler("SAVC5")
                End Try
                ' The radio button is stored as a number: 1 when LiveWebcastYes_rb is checked,
                ' otherwise 0.
                If Mainscreen.LiveWebcastYes_rb.Checked = True Then
                    SLiveWebcast = 1
                Else
                    SLiveWebcast = 0
                End If
            Catch ex As Exception
                ErrorHandler("SAVC6")
            End Try
            Try
                SXarchiverPassword = XarchiverPassword_tbox.Text
            Catch ex As Exception
                ErrorHandler("SAVC7")
            End Try
            Try
                ' The three saves run in order. A failure in one is reported with its code but
                ' does not stop the others.
                SaveConfig()
            Catch ex As Exception
                ErrorHandler("SAVR1")
            End Try
            Try
                SaveXMLSettingsUser()
            Catch ex As Exception
                ErrorHandler("SAVU1")
            End Try
            Try
                SaveXMLSettingsServer()
            Catch ex As Exception
                ErrorHandler("SAVS1")
            End Try
            Try
                Try
                    SXarchiverPassword = XarchiverPassword_tbox.Text
                Catch ex As Exception
                End Try

            Catch ex As Exception
                ErrorHandler("SAVP1")
            End Try

            Try
                ' The settings are read back right after saving, so the values in memory match
                ' what was written. LoadMainscreenFormSettings then applies them to the main
                ' window.
                LoadXMLSettingsServer()
            Catch ex As Exception
                ErrorHandler("LDXM1")
            End Try
            Try
                LoadXMLSettingsUser()
            Catch ex As Exception
                ErrorHandler("LDXS1")
            End Try
            Try
                LoadMainscreenFormSettings()
            Catch ex As Exception
                ErrorHandler("LDFS1")
            End Try
            'rebuild and restart audio previewing
            Try
                ' Previewing is rebuilt only when both flags are 0. For example,
                ' SUseExpressionMixer = 1 skips this whole block.
                If ((SUseExpressionMixer = 0) And (SDisableAudioPreviewing = 0)) Then
                    'stop waveExControl2
                    Mainscreen.WaveExControl2.RecordStop()

                    'rebuild WaveExControl2
                    AudioDevice1 = CType(Mainscreen.cboAudioSource1.SelectedItem, String)
                    ' A new control replaces the old one, so both spectrum views must be pointed
                    ' at it, or they keep showing the stopped control.
                    Mainscreen.WaveExControl2 = New TAPIEx.WaveExNet.WaveExControl
                    Mainscreen.WaveExControl2.AboutLicenseKey = "YOUR_WAVEEX_LICENSE_KEY"
                    Mainscreen.WaveExControl2.WaveInDevice = AudioDevice1
                    Mainscreen.SpectrumViewCtrl1.Source = Mainscreen.WaveExControl2
                    Mainscreen.SpectrumViewCtrl2.Source = Mainscreen.WaveExControl2

                    ' Record("") restarts capture on the device chosen in cboAudioSource1.
                    Mainscreen.WaveExControl2.Record("")
                End If
            Catch ex As Exception
                ErrorHandler("CAS03")
            End Try

            Try
                ' Both windows are enabled again before closing, matching what Cancel does after
                ' Load disabled Mainscreen.
                Mainscreen.Enabled = True
            Catch ex As Exception
            End Try

            Try
                Me.Enabled = True
            Catch ex As Exception

            End Try

            Try
                Mainscreen.ResumeLayout()
                ' ResumeLayout on Mainscreen runs before this form closes.
                [Close]()
            Catch ex As Exception
            End Try
            Try
                ' The reset runs last, after the new settings have been reloaded and the dialog
                ' has closed.
                ProfileDeviceChangeReset()
            Catch ex As Exception
            End Try

        Catch ex As Exception
        End Try

    End Sub
    Private Sub Text1_Change()
    End Sub
    Private Sub PushPull_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles PushPull.SelectedIndexChanged
    End Sub
    Private Sub EncHeight_TextChanged(sender As System.Object, e As System.EventArgs)
    End Sub
End Class
