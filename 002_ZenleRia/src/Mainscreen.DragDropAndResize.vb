Partial Public Class Mainscreen
    Inherits System.Windows.Forms.Form

#Region "Exception Error Handling"

    ''' <summary>
    ''' Only the stack trace of an unhandled exception is written to the console; the message and
    ''' type are not. DirectCast requires ExceptionObject to be an Exception, otherwise this handler
    ''' itself throws InvalidCastException.
    ''' </summary>
    Private Sub MYExceptionHandler(ByVal sender As Object, ByVal e As UnhandledExceptionEventArgs)
        Dim ex As Exception = DirectCast(e.ExceptionObject, Exception)
        Console.WriteLine(ex.StackTrace)
    End Sub

    ''' <summary>
    ''' This handler for thread exceptions also prints only the stack trace. It neither rethrows nor
    ''' shows anything to the user.
    ''' </summary>
    Private Sub MYThreadHandler(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
        Console.WriteLine(e.Exception.StackTrace)
    End Sub

#End Region

#Region "Drag and Drop Operations"


    '=================================================
    '=========Drag and Drop Operations ================
    '=================================================

    'Used to drag and drop images into the images tab.

    Private Sub BrowsePic_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles BrowsePic.DragDrop

        Try
            ' The flag is set before the file is read, so it stays 1 even when the dropped file
            ' fails to load below.
            CustomSlideLoaded = 1

            Status_txt.ForeColor = Drawing.Color.Black 'changes status color to black and tells user the program is ready
            Status_txt.Text = "Ready"


            Try

                ' Only the first path of a multi-file drop is used. BrowsePicLocation is assigned
                ' before FromFile, so it holds the dropped path even when that file turns out not
                ' to be an image.
                BrowsePicLocation = CType(e.Data.GetData(DataFormats.FileDrop), Array).GetValue(0).ToString
                ' Image.FromFile throws OutOfMemoryException for a file that is not a supported
                ' image. When it does, BrowsePic keeps its previous image and the catch below
                ' runs.
                BrowsePic.Image = Drawing.Image.FromFile(BrowsePicLocation)
                'activates the send file button for the user
                ImageBrowser_SendFile_btn.Enabled = True


            Catch ex As Exception
                ' After a failed load the send button is disabled and the "Ready" text set above
                ' is replaced.
                ImageBrowser_SendFile_btn.Enabled = False
                Status_txt.ForeColor = Drawing.Color.Black 'changes status color to black and tells user the file is not compatible
                Status_txt.Text = "File Not Compatible"

            End Try


            Try

                ' This check runs even after a failed load, because the inner catch does not leave
                ' the sub. Sending happens only while Isrecording is exactly 1 and automatic image
                ' capture is checked.
                If Isrecording = 1 And AutoMaticImageSlideCapture.CheckState = CheckState.Checked Then
                    SendImageSlide()
                End If
            Catch ex As Exception
                ErrorHandler("IFS3")
            End Try

        Catch ex As Exception
            ErrorHandler("IFS3")  'Log error
        End Try

    End Sub

    Private Sub BrowsePic_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles BrowsePic.DragEnter
        Try
            ' Copy is offered only for file lists. Other data keeps its incoming effect, unlike
            ' the PowerPoint drop box, which sets None explicitly.
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then 'allows program to accept files that are being dragged upon the imagepic box
                e.Effect = DragDropEffects.Copy
            End If

        Catch ex As Exception

        End Try

    End Sub

    '========================================================================================
    '======================whiteboard DRAG AND DROP ======================= ====================
    '=================================================================================== ====


    Private Sub whiteboard_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles whiteboard.DragDrop

        Try
            ' The first dropped file becomes the whiteboard background. If the file is not an
            ' image, the error is swallowed and the old background stays.
            whiteboard.BackgroundImage = Drawing.Image.FromFile(CType(e.Data.GetData(DataFormats.FileDrop), Array).GetValue(0).ToString)
        Catch ex As Exception

        End Try
    End Sub


    Private Sub whiteboard_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles whiteboard.DragEnter

        Try
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then 'allows program to accept files that are being dragged upon the whiteboard
                e.Effect = DragDropEffects.Copy
            End If

        Catch ex As Exception

        End Try
    End Sub

    '=============================================
    '========Powerpoint Drag and drop=====================
    '=============================================

    Private Sub PowerPointDropBox_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PowerPointDropBox.DragDrop

        Try
            Try

                ' The preparation steps run before the file is opened: the slide view is hidden,
                ' the open button is disabled and automatic PowerPoint capture is switched off on
                ' every drop.
                frmSS.Visible = False
                Status_txt.Text = "Loading Powerpoint...Please wait."
                Powerpoint_OpenPresentation_btn.Enabled = False

            Catch ex As Exception

            End Try

            Try
                PPTAutocapture.CheckState = CheckState.Unchecked
            Catch ex As Exception
                ErrorHandler("PPO1") 'log error.
            End Try
        Catch ex As Exception

        End Try

        Dim DropItem() As String

        Try

            ' "FileDrop" is the same format name that DataFormats.FileDrop holds. With autoConvert
            ' False, a drop that is not a file list gives Nothing, and indexing it throws. That
            ' error is swallowed, leaving the loading status text and the disabled open button in
            ' place.
            DropItem = CType(e.Data.GetData("FileDrop", False), String())

            PowerPointOpen(DropItem(0))
        Catch ex As Exception

        End Try


    End Sub

    Private Sub PowerPointDropBox_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PowerPointDropBox.DragEnter

        Try
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then

                e.Effect = DragDropEffects.Copy  'allows the copy in the background of the file.

            Else

                e.Effect = DragDropEffects.None ' does not allow or does not accept the file to be copied

            End If

        Catch ex As Exception

        End Try

    End Sub

    '=============================================
    '========Powerpoint Drag and drop From PowerPointbox =====================
    '=============================================

    Private Sub frmSS_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)

        ' These are the same steps as the PowerPointDropBox drop handler, applied to drops on
        ' frmSS; this sub has no Handles clause.
        Try
            Try

                frmSS.Visible = False
                Status_txt.Text = "Loading Powerpoint...Please wait."
                Powerpoint_OpenPresentation_btn.Enabled = False

            Catch ex As Exception

            End Try

            Try
                PPTAutocapture.CheckState = CheckState.Unchecked
            Catch ex As Exception
                ErrorHandler("PPO1") 'log error.
            End Try
        Catch ex As Exception

        End Try

        Dim DropItem() As String

        Try

            DropItem = CType(e.Data.GetData("FileDrop", False), String())

            PowerPointOpen(DropItem(0))
        Catch ex As Exception

        End Try

    End Sub

    Private Sub frmSS_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)

        ' Unlike the other DragEnter handlers, this one has no Try, so an exception here reaches
        ' the caller.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then

            e.Effect = DragDropEffects.Copy  'allows the copy in the background of the file.

        Else

            e.Effect = DragDropEffects.None ' does not allow or does not accept the file to be copied

        End If

    End Sub
#End Region

#Region "Switch To And From Tabs"


    '=============================================
    '======================Power Point Mode =======================
    '=============================================

    Private Sub PowerPointMain_btn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PowerPointMain_btn.Click
        Try
            ' The sub exits early when nothing is being recorded or when PowerPoint is not loaded.
            ' If one of these checks throws, its empty catch lets the sub carry on.
            If Isrecording = 0 Then
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        Try
            If PowerPointAppLoaded <> 1 Then
                Exit Sub
            End If

        Catch ex As Exception

        End Try

        Try

            ' The tab is selected by its name string. The check below compares against the tab
            ' object, so a selection that did not happen skips sending.
            Mainscreen_tabcontrol.SelectTab("PowerPointViewerTab")

        Catch ex As Exception

        End Try

        Try
            If Mainscreen_tabcontrol.SelectedTab Is PowerPointViewerTab Then
                PreparetoSendPowerPointSlide()
            End If
        Catch ex As Exception
            ErrorHandler("SPS1")
        End Try

    End Sub

#End Region

#Region "Program Resizing Operations"

    '====================================================================================
    '========================== Expand Out Function and Operations ======================
    '====================================================================================

    Sub ExpandOut()
        'This sub allows the user to expand out the program on the desktop

        Try
            ' Assigning Nothing to the Double Opacity gives 0, so the form is fully transparent
            ' while it widens. The later value of 100 is above the 0 to 1 range; Form clamps it to
            ' 1, which is fully opaque.
            Opacity = Nothing
            ' The width is fixed at 1016 pixels, and Delay(0.5) is called before the form is made
            ' visible again.
            Width = 1016
            Delay(0.5)

            Opacity = 100
        Catch ex As Exception

        End Try

    End Sub
    Private Sub Expandout_btn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Expandout_btn.Click

        Try

        Catch ex As Exception

        End Try

        Try
            ExpandOut()
        Catch ex As Exception

        End Try

        Try
            Me.ResumeLayout()
        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "KeyboardPressEvents"


    '=============================================
    '========== Chat Textbox Keypress Event Handle ==========
    '=============================================

    Private Sub ChatURL_textbox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ChatURL_textbox.KeyPress

        Try
            ' Only whitespace keys go further. KeyVal records the key, and only Enter (character
            ' 13) navigates.
            If Char.IsWhiteSpace(e.KeyChar) Then

                KeyVal = e.KeyChar

                If e.KeyChar = ChrW(13) Then

                    If Not HasWebScheme(ChatURL_textbox.Text) Then
                        ChatURL_textbox.Text = "http://" & ChatURL_textbox.Text
                        WebUri = New Uri(ChatURL_textbox.Text)
                        ChatBrowser.Url = WebUri

                    Else

                        WebUri = New Uri(ChatURL_textbox.Text)
                        ChatBrowser.Url = WebUri

                    End If

                End If

            End If
        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "External Device Force Deactivation In Event Of Problem Device"


    '=============================================
    '=========== This handles the event of a problem device=================
    '=============================================
    Private Sub ExternalPanic_btn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExternalPanic_btn.Click

        'if a device cannot be activated this function deactivated the device in the event that it was in use before and activated elsewhere

        Try

            ' Each reset step has its own Try, so a failing step, most likely the forced
            ' deactivation, does not stop the controls and flag from being reset.
            CloseExternalDevice_btn.Enabled = False

        Catch ex As Exception

        End Try

        Try
            ' The automatic capture checkbox and its timer are stopped together so that no timed
            ' capture fires against a device being torn down.
            ExternalAutomaticCapture_cbox.CheckState = CheckState.Unchecked
            ExternalTimer_timer.Enabled = False
        Catch ex As Exception

        End Try

        Try

            expressionencoder.ForceDeactivateExternalDevicePreview()

        Catch ex As Exception
            ErrorHandler("DEAR1")

        End Try

        Try

            ' The activated flag is cleared even when the forced deactivation above threw and was
            ' logged as DEAR1.
            ExternalCaptureDeviceisActivated = 0

        Catch ex As Exception

        End Try

        Try
            Status_txt.Text = "Device FORCE Deactivated"
        Catch ex As Exception

        End Try

        Try

            'Just to avoid confusion i will allow the activate to be available as well. 
            ActivateExternalDevice_btn.Enabled = True
            ' The close button is disabled again here, so whatever happened above, the sub ends
            ' with activate enabled and close disabled.
            CloseExternalDevice_btn.Enabled = False

        Catch ex As Exception

        End Try

        Try
            pcbFrame.BackColor = System.Drawing.Color.CornflowerBlue
            ' Refresh repaints the frame at once, so the color change shows without waiting for
            ' the next paint.
            pcbFrame.Refresh()
        Catch ex As Exception

        End Try


    End Sub

#End Region

#Region "HTML5 Preview Button Events"


    '=============================================
    '=========== This handles the html5 preview=================
    '=============================================

    Private Sub html5_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles html5_btn.Click

        Try
            ' html5.html is looked for in the folder currently shown by PreviewDirListBox1 and
            ' opened through StartBrowser. Any failure, including a missing folder, is ignored.
            PreviewUri = PreviewDirListBox1.Path & "\html5.html"
            StartBrowser(PreviewUri)

        Catch ex As Exception


        End Try

    End Sub

    'Right Click Option 

    Private Sub ViewInHTML5PlayerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewInHTML5PlayerToolStripMenuItem.Click

        Try
            ' This repeats html5_btn_Click for the context menu, so the two path expressions must
            ' be kept the same.
            PreviewUri = PreviewDirListBox1.Path & "\html5.html"
            StartBrowser(PreviewUri)

        Catch ex As Exception

        End Try

    End Sub

#End Region

End Class
