' Drives the main form's PowerPoint, chat browser and captioner controls, and keeps the status
' line updated as the mouse moves over buttons. A presentation path is built from the drive,
' directory and file list boxes, then handed to PowerPointOpen or PowerPointThreadOpen; the slide
' buttons act only once PowerPointAppLoaded is nonzero. Confirmation dialogs share one pattern:
' FormResponse is set to the sentinel 9999, OpenMessageBox is called, and the handler spins until
' FormResponse becomes 0 or 1. Almost every step sits in its own Try block, so one failing step is
' logged through ErrorHandler with a short code, or ignored, and the rest still run.
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Threading.Thread
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Partial Public Class Mainscreen
    Inherits System.Windows.Forms.Form

#Region "Forms_General"
    ''' <summary>
    ''' Opens the presentation chosen in the file browser on the UI thread, keeping the open button
    ''' disabled while loading so it cannot be clicked again. On a missing selection or a failed
    ''' open, it waits for the message box, then shows the file group box again and re-enables the
    ''' button. On success the button stays disabled until Locate Presentation re-enables it.
    ''' </summary>
    Private Sub Powerpoint_OpenPresentation_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Powerpoint_OpenPresentation_btn.Click
        Try
            frmSS.Visible = False
            Powerpoint_OpenPresentation_btn.Enabled = False
        Catch ex As Exception
        End Try
        Try
            ' Autocapture always starts unchecked after an open, so slide moves send nothing until
            ' the user checks it again.
            PPTAutocapture.CheckState = CheckState.Unchecked
        Catch ex As Exception
            ErrorHandler("PPO1")
        End Try
        Try
            ' In VB a String compared with Nothing is also true for an empty string, so a path
            ' that was never set and one that is blank are both rejected. Or evaluates both sides.
            If PowerPointPath = Nothing Or PowerPoint_File1.SelectedIndex < 0 Then
                Status_txt.Text = "PPT2"
                FormResponse = 9999
                OpenMessageBox("Mainscreen", "", "No Powerpoint presentation has been selected!", 0, 1)
                ' Blocks this handler while keeping the form painted: Update repaints and Sleep(1)
                ' yields, until something sets FormResponse from 9999 to 0 or 1.
                Do Until (FormResponse = 1 Or FormResponse = 0)
                    Update()
                    Sleep(1)
                Loop
                PowerPoint_FileOpenGroupbox.Visible = True
                Powerpoint_OpenPresentation_btn.Enabled = True
                Exit Sub
            End If
        Catch ex As Exception
            ErrorHandler("PPO2")
        End Try
        Try
            Status_txt.Text = "Loading Powerpoint...Please wait."
        Catch ex As Exception
        End Try
        Try
            ' Any exception from the open lands in the failure branch below, which restores the
            ' controls so the user can choose another file.
            PowerPointOpen(PowerPointPath)
        Catch ex As Exception
            ErrorHandler("PPO3")
            FormResponse = 9999
            OpenMessageBox("Mainscreen", "", "Unable to open the presentation. Verift that PowerPoint is installed.", 0, 1)
            Do Until (FormResponse = 1 Or FormResponse = 0)
                Update()
                Sleep(1)
            Loop
            PowerPoint_FileOpenGroupbox.Visible = True
            Powerpoint_OpenPresentation_btn.Enabled = True
            Exit Sub
        End Try
        Try
            Status_txt.Text = "Presentation is Ready"
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Brings back the file browser and re-enables the open button, which an earlier open or
    ''' double-click left disabled. Each Me.Update repaints at once instead of waiting for the next
    ''' paint message.
    ''' </summary>
    Public Sub PowerPoint_LocatePres_btn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PowerPoint_LocatePres_btn.Click
        Try
            PPTAutocapture.CheckState = CheckState.Unchecked
        Catch ex As Exception
        End Try
        Try
            PowerPoint_FileOpenGroupbox.Visible = True
            Me.Update()
        Catch ex As Exception
            ErrorHandler("PPTL1")
        End Try
        Try
            Powerpoint_OpenPresentation_btn.Enabled = True
            Me.Update()
        Catch ex As Exception
            ErrorHandler("PPTL3")
        End Try
    End Sub
    ''' <summary>
    ''' The export button is disabled only for as long as PowerPointExportThreadCaller runs. Any
    ''' exception from it is discarded, and the button is always re-enabled afterwards.
    ''' </summary>
    Private Sub PowerPoint_ExportPresentation_btn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PowerPoint_ExportPresentation_btn.Click
        Try
            PowerPoint_ExportPresentation_btn.Enabled = False
        Catch ex As Exception
        End Try
        Try
            PowerPointExportThreadCaller()
        Catch ex As Exception
        End Try
        Try
            PowerPoint_ExportPresentation_btn.Enabled = True
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Closes PowerPoint and returns the form to file selection. Status_txt is repainted before and
    ''' after, so "Closing Powerpoint" shows during the call and "OK" shows afterwards. The three
    ''' steps are guarded separately, so the group box is shown again even if the close throws.
    ''' </summary>
    Private Sub PowerPoint_ClosePowerPoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Status_txt.Text = "Closing Powerpoint...Please wait."
        Me.Update()
        Try
            PowerPointClose()
        Catch ex As Exception
            ErrorHandler("PPC1")
        End Try
        Try
            PowerPoint_FileOpenGroupbox.Visible = True
        Catch ex As Exception
            ErrorHandler("PPC2")
        End Try
        Try
            Status_txt.Text = "OK"
            Me.Update()
        Catch ex As Exception
            ErrorHandler("PPC3")
        End Try
    End Sub
    ''' <summary>
    ''' This handler and the other three slide buttons share one shape: do nothing until a
    ''' presentation is loaded, move the slide, then send the new slide if recording is on
    ''' (Isrecording = 1) and autocapture is checked. The move and the send are guarded separately,
    ''' so a failed move still attempts the send.
    ''' </summary>
    Private Sub PowerPointFirstSlide_btn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PowerPointFirstSlide_btn.Click
        Try
            ' Exit Sub inside a Try leaves the whole handler, so the later blocks never run while
            ' no presentation is loaded.
            If PowerPointAppLoaded = 0 Then Exit Sub
        Catch ex As Exception
            ErrorHandler("PPFS1")
        End Try
        Try
            PowerPointFirstSlide()
        Catch ex As Exception
            ErrorHandler("PPFS2")
        End Try
        Try
            ' And is not short-circuiting, so the checkbox state is read even when not recording.
            If Isrecording = 1 And PPTAutocapture.CheckState = CheckState.Checked Then
                PreparetoSendPowerPointSlide()
            End If
        Catch ex As Exception
            ErrorHandler("PPFS3")
        End Try
    End Sub
    ''' <summary>
    ''' Jumps to the last slide through PowerPointLast, then may autocapture it. Codes PPLS1 to
    ''' PPLS3 identify which step failed.
    ''' </summary>
    Private Sub PowerPoint_LastSlide_btn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PowerPoint_LastSlide_btn.Click
        Try
            If PowerPointAppLoaded = 0 Then Exit Sub
        Catch ex As Exception
            ErrorHandler("PPLS1")
        End Try
        Try
            PowerPointLast()
        Catch ex As Exception
            ErrorHandler("PPLS2")
        End Try
        Try
            If Isrecording = 1 And PPTAutocapture.CheckState = CheckState.Checked Then
                PreparetoSendPowerPointSlide()
            End If
        Catch ex As Exception
            ErrorHandler("PPLS3")
        End Try
    End Sub
    ''' <summary>
    ''' Steps back one slide, then sends it if recording with autocapture checked.
    ''' </summary>
    Private Sub PowerPoint_PrevSlide_btn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PowerPoint_PrevSlide_btn.Click
        Try
            If PowerPointAppLoaded = 0 Then Exit Sub
        Catch ex As Exception
            ErrorHandler("PPRV1")
        End Try
        Try
            PowerPointPrevSlide()
        Catch ex As Exception
            ErrorHandler("PPRV2")
        End Try
        Try
            If Isrecording = 1 And PPTAutocapture.CheckState = CheckState.Checked Then
                PreparetoSendPowerPointSlide()
            End If
        Catch ex As Exception
            ErrorHandler("PPRV3")
        End Try
    End Sub
    ''' <summary>
    ''' Steps forward one slide, then sends it if recording with autocapture checked.
    ''' </summary>
    Private Sub PowerPoint_NextSlide_btn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PowerPoint_NextSlide_btn.Click
        Try
            If PowerPointAppLoaded = 0 Then Exit Sub
        Catch ex As Exception
            ErrorHandler("PPNS1")
        End Try
        Try
            PowerPointNextSlide()
        Catch ex As Exception
            ErrorHandler("PPNS2")
        End Try
        Try
            If Isrecording = 1 And PPTAutocapture.CheckState = CheckState.Checked Then
                PreparetoSendPowerPointSlide()
            End If
        Catch ex As Exception
            ErrorHandler("PPNS3")
        End Try
    End Sub
#End Region
#Region "Forms_ListBoxes"
    ''' <summary>
    ''' First link of the browser chain: changing the drive sets the directory box, whose Change
    ''' event sets the file box path, whose selection sets PowerPointPath. An unreadable drive
    ''' throws, and the exception is silently ignored.
    ''' </summary>
    Private Sub PowerPoint_Drive1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PowerPoint_Drive1.SelectedIndexChanged
        Try
            PowerPoint_Dir1.Path = PowerPoint_Drive1.Drive
        Catch ex As Exception
        End Try
    End Sub
    Private Sub PowerPoint_File1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PowerPoint_File1.SelectedIndexChanged
        Try
            ' Builds the full path from the file box's folder and file name, for example Path
            ' "C:\Talks" and FileName "deck.ppt" give "C:\Talks\deck.ppt".
            PowerPointPath = PowerPoint_File1.Path & "\" & PowerPoint_File1.FileName
        Catch ex As Exception
        End Try
    End Sub
    Private Sub PowerPoint_Dir1_Change(ByVal sender As Object, ByVal e As System.EventArgs) Handles PowerPoint_Dir1.Change
        Try
            PowerPoint_File1.Path = PowerPoint_Dir1.Path
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Double-click opens through PowerPointThreadOpen rather than the open button's
    ''' PowerPointOpen. It hides the file group box first and restores it, with the open button,
    ''' only if starting the open throws. The no-selection branch shows the message box but does not
    ''' wait on FormResponse.
    ''' </summary>
    Private Sub PowerPoint_File1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PowerPoint_File1.DoubleClick
        Try
            If PowerPointPath = Nothing Or PowerPoint_File1.SelectedIndex < 0 Then
                FormResponse = 9999
                OpenMessageBox("Mainscreen", "", "You have not selected a PowerPoint presentation!", 0, 1)
                PowerPoint_FileOpenGroupbox.Visible = True
                Exit Sub
            End If
        Catch ex As Exception
            ErrorHandler("PPFO1")
        End Try
        Try
            PPTAutocapture.CheckState = CheckState.Unchecked
        Catch ex As Exception
            ErrorHandler("PPFO2")
        End Try
        Try
            Powerpoint_OpenPresentation_btn.Enabled = False
            PowerPoint_FileOpenGroupbox.Visible = False
        Catch ex As Exception
        End Try
        Try
            PowerPointThreadOpen(PowerPointPath)
        Catch ex As Exception
            ErrorHandler("PPFO3")
            Try
                Powerpoint_OpenPresentation_btn.Enabled = True
            Catch ex1 As Exception
            End Try
            Try
                PowerPoint_FileOpenGroupbox.Visible = True
            Catch ex1 As Exception
            End Try
            Exit Sub
        End Try

    End Sub
#End Region
#Region "Forms_ChatBrowser"
    ''' <summary>
    ''' Asks for confirmation, then waits. A response of 1 returns without action; any other
    ''' response, which after the loop can only be 0, refreshes WebBrowser1.
    ''' </summary>
    Private Sub ChatHome_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            FormResponse = 9999
            OpenMessageBox("Mainscreen", "", "Reconnect to the Chat Server? You will need to login again", 1, 1)
            Do Until (FormResponse = 1 Or FormResponse = 0)
                Update()
                Sleep(1)
            Loop
            If FormResponse = 1 Then
                Exit Sub
            Else
                WebBrowser1.Refresh()
            End If
        Catch ex As Exception
            ErrorHandler("CHHM1")
        End Try
    End Sub
    ''' <summary>
    ''' Here a response of 1 refreshes ChatBrowser and 0 does nothing, the reverse of the branch
    ''' test in ChatHome_btn_Click.
    ''' </summary>
    Private Sub ChatRefresh_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChatRefresh_btn.Click
        Try
            FormResponse = 9999
            OpenMessageBox("Mainscreen", "", "Reconnect to the Chat Server? You will need to login again", 1, 1)
            Do Until (FormResponse = 1 Or FormResponse = 0)
                Update()
                Sleep(1)
            Loop
            If FormResponse = 1 Then
                ChatBrowser.Refresh()
                Exit Sub
            End If
        Catch ex As Exception
            ErrorHandler("CHF1")
        End Try
    End Sub
    ''' <summary>
    ''' Runs the document's "copy" command on the chat browser, copying its current selection to the
    ''' clipboard. Failures, including a browser with no loaded document, are ignored.
    ''' </summary>
    Private Sub Button1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyClipboard_btn.Click
        Try
            With ChatBrowser.Document
                .ExecCommand("copy", True, Nothing)
            End With
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Delegates to ExternalBrowserConverttoClipboard. Any exception it throws is swallowed, so the
    ''' button gives no error feedback.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebBrowserCopy.Click
        Try
            ExternalBrowserConverttoClipboard()
        Catch ex As Exception
        End Try
    End Sub
#End Region
#Region "Forms_Captioner"
    ''' <summary>
    ''' Pasting first empties the caption box, so the clipboard text replaces the existing caption
    ''' rather than being inserted at the caret. The shared Temp field is left as an empty string.
    ''' </summary>
    Private Sub CaptionPaste_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CaptionPaste_btn.Click
        Try
            Temp = ""
            CaptionerTextBox.Text = Temp
        Catch ex As Exception
        End Try
        Try
            CaptionerTextBox.Paste()
        Catch ex As Exception
            ErrorHandler("CAP1")
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Sets the form's width to a fixed 366 pixels and leaves the height unchanged.
    ''' </summary>
    Public Sub ContractIn()
        Try
            Me.Width = 366
        Catch ex As Exception
        End Try
    End Sub
    ' Note - exit routine handles the form close routine - not here.
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' Intercepts the system Close command, sent by the title-bar close box, the system menu or
        ' Alt+F4, and routes it through ExitButton_Click. If the exit button is disabled, the
        ' close is dropped and the form stays open.
        Const SC_CLOSE As Integer = &HF060
        Const WM_SYSCOMMAND As Integer = &H112
        Try
            If m.Msg = WM_SYSCOMMAND AndAlso _
                m.WParam.ToInt32 = SC_CLOSE Then
                Try
                    If ExitButton.Enabled = True Then
                        ExitButton_Click(ExitButton, New System.EventArgs)
                    Else
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try

                ' Returning here skips MyBase.WndProc, so Windows' default close handling never
                ' runs for SC_CLOSE. Every other message falls through to the base handler below.
                Return
            End If
            MyBase.WndProc(m)
        Catch ex As Exception
            ErrorHandler("TRPA1")
        End Try
    End Sub
    ''' <summary>
    ''' The status hint handlers below follow one pattern: MouseEnter writes a description of the
    ''' button, and MouseLeave restores that tab's name ("Chat", "Images", "PowerPoint" or
    ''' "Captioner").
    ''' </summary>
    Private Sub ChatSendImage_btn_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChatSendImage_btn.MouseEnter
        Try
            Status_txt.Text = "Sends the current chat window as an image."
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ChatSendImage_btn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChatSendImage_btn.MouseLeave
        Try
            ' Unlike the other chat buttons, leaving this one clears the status line instead of
            ' restoring "Chat".
            Status_txt.Text = ""
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Hover text for CopyClipboard_btn; the Button1 name does not match the control it handles.
    ''' </summary>
    Private Sub Button1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyClipboard_btn.MouseEnter
        Try
            Status_txt.Text = "Copies text from the chat window to the clipboard."
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Button1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyClipboard_btn.MouseLeave
        Try
            Status_txt.Text = "Chat"
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Warns on hover that refreshing the chat requires logging in again, the same warning the
    ''' click handler repeats in its dialog.
    ''' </summary>
    Private Sub ChatRefresh_btn_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChatRefresh_btn.MouseEnter
        Try
            Status_txt.Text = "Refreshes the chat window. This will require a re-logon."
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ChatRefresh_btn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChatRefresh_btn.MouseLeave
        Try
            Status_txt.Text = "Chat"
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Describes opening the chat in a standalone browser; this handler only changes the status
    ''' text.
    ''' </summary>
    Private Sub ChatinBrowser_btn_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChatinBrowser_btn.MouseEnter
        Try
            Status_txt.Text = "Opens the chat window in a standalone browser."
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ChatinBrowser_btn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChatinBrowser_btn.MouseLeave
        Try
            Status_txt.Text = "Chat"
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Image-tab buttons restore "Images" on leave.
    ''' </summary>
    Private Sub ImageBrowser_SendFile_btn_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImageBrowser_SendFile_btn.MouseEnter
        Try
            Status_txt.Text = "Sends the image to the remote viewer."
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ImageBrowser_SendFile_btn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImageBrowser_SendFile_btn.MouseLeave
        Try
            Status_txt.Text = "Images"
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Hover text for the button that shows the exported PowerPoint folder.
    ''' </summary>
    Private Sub ImageBrowser_ShowPPTFolder_btn_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImageBrowser_ShowPPTFolder_btn.MouseEnter
        Try
            Status_txt.Text = "Displays the exported Powerpoint folder."
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ImageBrowser_ShowPPTFolder_btn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImageBrowser_ShowPPTFolder_btn.MouseLeave
        Try
            Status_txt.Text = "Images"
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' PowerPoint-tab buttons restore "PowerPoint" on leave.
    ''' </summary>
    Private Sub PowerPoint_SendSlide_btn_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PowerPoint_SendSlide_btn.MouseEnter
        Try
            Status_txt.Text = "Sends the PPT slide to the remote viewer."
        Catch ex As Exception
        End Try
    End Sub
    Private Sub PowerPoint_SendSlide_btn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PowerPoint_SendSlide_btn.MouseLeave
        Try
            Status_txt.Text = "PowerPoint"
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same hover pattern for the open button. It fires even while the button is disabled during
    ''' loading, so it can overwrite the "Loading" status.
    ''' </summary>
    Private Sub Powerpoint_OpenPresentation_btn_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Powerpoint_OpenPresentation_btn.MouseEnter
        Try
            Status_txt.Text = "Opens the PowerPoint presentation."
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Powerpoint_OpenPresentation_btn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Powerpoint_OpenPresentation_btn.MouseLeave
        Try
            Status_txt.Text = "PowerPoint"
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Hover text for the button that brings back the file browser group box.
    ''' </summary>
    Private Sub PowerPoint_LocatePres_btn_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PowerPoint_LocatePres_btn.MouseEnter
        Try
            Status_txt.Text = "Displays the PowerPoint browser."
        Catch ex As Exception
        End Try
    End Sub
    Private Sub PowerPoint_LocatePres_btn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PowerPoint_LocatePres_btn.MouseLeave
        Try
            Status_txt.Text = "PowerPoint"
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Hover text for the export button.
    ''' </summary>
    Private Sub PowerPoint_ExportPresentation_btn_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PowerPoint_ExportPresentation_btn.MouseEnter
        Try
            Status_txt.Text = "Exports the presentation"
        Catch ex As Exception
        End Try
    End Sub
    Private Sub PowerPoint_ExportPresentation_btn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PowerPoint_ExportPresentation_btn.MouseLeave
        Try
            Status_txt.Text = "PowerPoint"
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same text pattern as the other close-button handlers above, which carry no Handles clause in
    ''' this file.
    ''' </summary>
    Private Sub PowerPoint_ClosePowerPoint_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Status_txt.Text = "Closes the PowerPoint presentation."
        Catch ex As Exception
        End Try
    End Sub
    Private Sub PowerPoint_ClosePowerPoint_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Status_txt.Text = "PowerPoint"
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Captioner-tab buttons restore "Captioner" on leave.
    ''' </summary>
    Private Sub SendCaption_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles SendCaption.MouseEnter
        Try
            Status_txt.Text = "Sends caption text to the remote viewer."
        Catch ex As Exception
        End Try
    End Sub
    Private Sub SendCaption_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles SendCaption.MouseLeave
        Try
            Status_txt.Text = "Captioner"
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Hover text for the button that clears the captioning window.
    ''' </summary>
    Private Sub ClearCaption_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClearCaption.MouseEnter
        Try
            Status_txt.Text = "Clears the captioning window."
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Last handler in the file; a caption clear follows the same restore rule as the other
    ''' captioner buttons.
    ''' </summary>
    Private Sub ClearCaption_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClearCaption.MouseLeave
        Try
            Status_txt.Text = "Captioner"
        Catch ex As Exception
        End Try
    End Sub

End Class
