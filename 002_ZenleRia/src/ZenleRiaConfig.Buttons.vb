' Event handlers for the configuration form: the working ones pick folders, copy settings files,
' switch between single-user and multi-user mode by deleting or creating multiuser.xml under
' AppPathy, and start FTP, SMTP, security and web-service checks in shared routines. Several
' handlers show a message through OpenMessageBox and then spin on the shared FormResponse value
' until it reaches an exit value, so they depend on other code changing that value while they
' loop. StreamFolderDialog is shared by the stream-folder button and the settings copy button.
' Errors are swallowed, shown with MsgBox, or passed to ErrorHandler with a short code.
Imports VB = Microsoft.VisualBasic

Partial Class ZenleRiaConfig
    Inherits System.Windows.Forms.Form

Private Sub BackupConfiguration_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles BackupConfiguration.FileOk

End Sub


Private Sub PushServer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PushServer.TextChanged

End Sub


Private Sub LiveWebcast_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LiveWebcast.CheckedChanged

End Sub


Private Sub QuitAfterStream_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

End Sub

Private Sub FTPServer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FTPServer.TextChanged

End Sub

Private Sub CustomDevice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

End Sub

Private Sub AudioMixerOffset_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

End Sub

Private Sub CustomDeviceSource_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomVideoInput.TextChanged

End Sub

Private Sub Label16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label16.Click

End Sub

Private Sub Label15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

End Sub

Private Sub Label9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

End Sub

Private Sub BitScale_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

End Sub

Private Sub Label22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label22.Click

End Sub

Private Sub BackupSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


End Sub

Private Sub RestoreSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

End Sub


Private Sub Label9_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

End Sub

Private Sub MultirateVideo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

End Sub

Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

End Sub

''' <summary>
''' Lets the user pick the stream folder and stores it in StreamFolder with a trailing backslash. A
''' cancel leaves the text untouched, and an exception from the dialog is ignored, after which the
''' double-backslash check below still runs.
''' </summary>
Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    Try

        If StreamFolderDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' SelectedPath normally lacks a trailing separator, so one is appended. For a drive
            ' root such as C:\ this gives C:\\, which the check below trims.
            StreamFolder.Text = StreamFolderDialog.SelectedPath & "\"
            StreamFolderDialog.Dispose()
        Else
            Exit Sub
        End If
    Catch ex As Exception

    End Try

    ' RSet with a length one shorter keeps the leftmost characters, so C:\\ (4 characters) becomes
    ' C:\ (3 characters).
    If VB.Right(StreamFolder.Text, 2) = "\\" Then
        StreamFolder.Text = RSet(StreamFolder.Text, StreamFolder.Text.Length - 1)
    End If
End Sub

Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

End Sub

Private Sub PublishingSecurity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PublishingSecurity.Click

End Sub

Private Sub PublishPointSite_tbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PublishPointSite_tbox.TextChanged

End Sub

Private Sub Label25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label25.Click

End Sub

Private Sub EmailAddress_label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

End Sub

''' <summary>
''' Switches to single-user mode by removing multiuser.xml, then shows a confirmation and waits for
''' it to be answered.
''' </summary>
Private Sub EnableSingleUser_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    ''This button will run the function to delete the multiuser.xml file.

    ''First step is deleting the file
    Try
        ' File.Delete does not throw when the file is already absent, so a second press still
        ' reaches the confirmation. Other IO errors are shown and end the handler before the
        ' message appears.
        System.IO.File.Delete(AppPathy & "multiuser.xml")

        Me.Update()

    Catch ex As Exception
        MsgBox(ex.Message)
        Exit Sub
    End Try

    Try
        ' The wait loop never accepts 9999, so a FormResponse left over from an earlier dialog
        ' cannot end the wait before this one is answered.
        FormResponse = 9999
        OpenMessageBox("Configure", "", "Studio is now configured for single user mode.", 1, 1)
        ' Loops until FormResponse is 1 or 0, calling Me.Update and Sleep(1) on each pass. Nothing
        ' in the loop itself changes FormResponse, so the loop ends only when other code sets it.
        Do Until FormResponse = 1 Or FormResponse = 0
            Me.Update()
            Sleep(1)

        Loop
    Catch ex As Exception

    End Try
End Sub

Private Sub multiusermode_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Try
        ' Opening in Output mode creates the file or truncates it to empty, and it is closed at
        ' once, because only the file's presence is used. File number 3 must not already be open
        ' at that moment, or FileOpen throws and the message box reports the error.
        FileOpen(3, AppPathy & "multiuser.xml", OpenMode.Output)
        FileClose(3)
        Me.Update()
    Catch ex As Exception
        MsgBox(ex.Message)
        Exit Sub
    End Try

    Try
        ' Same sentinel-and-wait pattern as the single-user handler: the wait ends on a response
        ' of 1 or 0.
        FormResponse = 9999
        OpenMessageBox("Configure", "", "Studio has been reconfigured for multi-user mode?", 1, 1)
        Do Until FormResponse = 1 Or FormResponse = 0
            Me.Update()
            Sleep(1)

        Loop
    Catch ex As Exception

    End Try

End Sub

''' <summary>
''' Verification runs only when SUseFTPDelivery is 1; otherwise the click does nothing. Any
''' exception is discarded without notice.
''' </summary>
Private Sub CheckFTPAccount_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckFTPAccount_btn.Click
    Try
        If SUseFTPDelivery = 1 Then
            ftpModule.ftpVerifyAccountWorks()
        End If

    Catch ex As Exception

    End Try
End Sub

Private Sub XarchiverPassword_lbl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XarchiverPassword_lbl.Click

End Sub

Private Sub ObtainWMSSecurity_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Try
        ' Failures are reported through ErrorHandler with code OBSET1 rather than shown directly.
        ZenleRiaServerObtainWMSSecurity()
    Catch ex As Exception
        ErrorHandler("OBSET1")
    End Try


End Sub

Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label7.Click

End Sub

Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

End Sub

Private Sub Chat_Type_DropBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chat_Type_DropBox.SelectedIndexChanged

End Sub

Private Sub ZenleRiaConfig_MenuStart(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.MenuStart

End Sub

Private Sub Check_SMTP_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check_SMTP_Button.Click
    Try
        ' The test message is sent from and to the same local admin address, so a success shows up
        ' in that mailbox. Any exception goes to ErrorHandler as SMTP1.
        SendSMTPMail(SLocalAdminEmail.ToString, SLocalAdminEmail.ToString, "ZenleRia SMTP Test", "The ZenleRia SMTP Test was Successful")
    Catch ex As Exception
        ErrorHandler("SMTP1")
    End Try

End Sub

Private Sub SMTPPassword_tbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SMTPPassword_tbox.TextChanged
    ' Clearing the confirmation box on every edit forces the password to be retyped in the verify
    ' field after any change.
    SMTPPassword_verify_tbox.Text = ""
End Sub

Private Sub FTPAccountPassword_tbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FTPAccountPassword_tbox.TextChanged
    ' Same rule as the SMTP password: editing clears the FTP confirmation field.
    FTPAccountPassword_verify_tbox.Text = ""
End Sub

Private Sub XarchiverPassword_tbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XarchiverPassword_tbox.TextChanged
    ' Same rule for the Xarchiver password and its confirmation field.
    XarchiverPassword_verify_tbox.Text = ""
End Sub

Private Sub PublishPointPassword_tbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PublishPointPassword_tbox.TextChanged
    ' Same rule for the publishing point password and its confirmation field.
    PublishPointPassword_verify_tbox.Text = ""
End Sub

Private Sub DisableAudioPreviewingYesNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisableAudioPreviewingYesNo.CheckedChanged

End Sub

Private Sub User_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles User.Click

End Sub

Private Sub Label27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label27.Click

End Sub


Private Sub DeviceSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeviceSettings.Click

End Sub

Private Sub CustomOverlayPath_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomOverlayPath_btn.Click
    Try
        ' Opens the customfiles folder under AppPathy, using the explorer.exe found through the
        ' SystemRoot environment variable. A failure to launch is ignored.
        Shell(Environment.GetEnvironmentVariable("SystemRoot") & "\explorer.exe " & AppPathy & "customfiles\", AppWinStyle.NormalFocus)
    Catch
    End Try
End Sub


Private Sub ActivateUserAccount_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActivateUserAccount_btn.Click
    Try
        ' Creates the server account named in Mainscreen's user name box before the confirmation
        ' is shown.
        ftpCreateServerAccount(Mainscreen.UserName_tbox.Text)

        ' Unlike the mode handlers, this wait ends only on a FormResponse of 1, so a response of 0
        ' keeps it looping. Starting at -9999 guarantees the wait begins unfinished.
        FormResponse = -9999
        OpenMessageBox("Configure", "", "The user account has been activated. ", 0, 1)
        Do Until FormResponse = 1
            Me.Update()
            Sleep(1)
        Loop

    Catch ex As Exception
        ErrorHandler("CRSA1")
    End Try
End Sub

Private Sub CopySettings_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopySettings_btn.Click
    Try


        ' Reuses StreamFolderDialog to choose the destination folder; cancelling skips everything.
        If StreamFolderDialog.ShowDialog = Windows.Forms.DialogResult.OK Then

            Try


                ' Each copy overwrites an existing file of the same name. If one copy fails, the
                ' later copies are skipped while earlier ones stay in place, and the success
                ' message is not shown.
                System.IO.File.Copy(ZenleRiaSettingsPath & "serversettings.xml", StreamFolderDialog.SelectedPath & "\serversettings.xml", True)

                System.IO.File.Copy(ZenleRiaSettingsPath & "usersettings.xml", StreamFolderDialog.SelectedPath & "\usersettings.xml", True)

                System.IO.File.Copy(AppPathy & "registration.xml", StreamFolderDialog.SelectedPath & "\registration.xml", True)
            Catch ex As Exception
                ErrorHandler("SETR1")
                Exit Sub
            End Try

            ' Reached only when all three copies succeed. This wait also ends only on a
            ' FormResponse of 1.
            FormResponse = -9999
            OpenMessageBox("Configure", "", "The settings have be transferred.", 0, 1)
            Do Until FormResponse = 1
                Me.Update()
                Sleep(1)
            Loop
            StreamFolderDialog.Dispose()
        End If

    Catch ex As Exception

    End Try
End Sub


Private Sub Label6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label6.Click

End Sub

Private Sub TestWebService_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestWebService_btn.Click
    Try


    Catch ex As Exception

    End Try

    Try

        ' Runs the web-service test; any exception it raises is discarded.
        TestWebServiceMainFunction()

    Catch ex As Exception

    End Try


End Sub

Private Sub Xarchiver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Xarchiver.Click

End Sub
End Class
