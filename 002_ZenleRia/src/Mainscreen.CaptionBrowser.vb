' Runs the caption-browser area of the main form and several controls next to it. It navigates and
' zooms two embedded web browsers, switches between browser, text-captioner and split layouts, and
' sends selected web text to the encoder as captions. Selected text goes from the MSHTML document
' through whitespace collapsing into expressionencoder.ExpressInsertCaption. The shared wavelevel
' flags for recording, auto-captioning and pointer position decide whether it is sent. Other
' handlers switch the audio source between the camera and a WaveEx capture control, route video
' inputs and mix levels to the encoder jobs, and forward context-menu items to existing button
' handlers. State is shared through wavelevel, settingsmanagement and expressionencoder members
' rather than through fields of this form, and most steps sit in their own Try block so one
' failing step does not stop the next.
#Region "Imports"

Imports System
Imports System.Drawing
Imports System.Timers
Imports System.Management
Imports System.Net.Sockets
Imports System.Windows.Forms
Imports System.Text.RegularExpressions
Imports Microsoft.Win32
Imports System.Security.Permissions
Imports Microsoft.Expression.Encoder
Imports Microsoft.Expression.Encoder.Devices
Imports Microsoft.Expression.Encoder.Profiles
Imports Microsoft.Expression.Encoder.ScreenCapture
Imports Microsoft.VisualBasic
Imports vb = Microsoft.VisualBasic
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.Data.SqlClient
Imports System.EventArgs
Imports System.Runtime.InteropServices.Marshal
Imports TAPIEx
Imports System.Text.UTF8Encoding
Imports System.Security.Cryptography
Imports System.Net.WebClient

#End Region

Partial Public Class Mainscreen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reacts to a profile selection. It saves the old format in TempProfileFormat and lets
    ''' expressionencoder work out the new ProfileFormat. The capture devices are torn down and
    ''' rebuilt only when the format actually changed. The snapshot must come before
    ''' ExpressionIdentifyProfileFormat; otherwise the comparisons below would test against a stale
    ''' value.
    ''' </summary>
    Private Sub ListBox1_test_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Keeps the previous format before it is overwritten, so the later blocks can tell
            ' whether the format changed.
            wavelevel.TempProfileFormat = wavelevel.ProfileFormat

        Catch exc As Exception
        End Try

        Try
            expressionencoder.ExpressionIdentifyProfileFormat()
        Catch exc As Exception
        End Try

        Try
            ' AUDIO profiles show image 14 of ImageList1 in the preview panel, and every other
            ' format shows image 1.
            If wavelevel.ProfileFormat = "AUDIO" Then
                Me.Panel_Preview.BackgroundImage = Me.ImageList1.Images(14)
            Else
                Me.Panel_Preview.BackgroundImage = Me.ImageList1.Images(1)
            End If
        Catch exc As Exception

        End Try

        Try
            ' The next three blocks run in this order only when the format changed: stop the
            ' preview, clear the devices, then re-enable a capture device. Switching from VIDEO to
            ' AUDIO runs all three; choosing another VIDEO profile runs none.
            If wavelevel.TempProfileFormat <> wavelevel.ProfileFormat Then
                expressionencoder.ExpressionDeactivateVideoPreview()
            End If
        Catch exc As Exception

        End Try


        'activate differnt preview panels here.
        Try
            If wavelevel.TempProfileFormat <> wavelevel.ProfileFormat Then
                expressionencoder.ExpressionClearVideoDevices()
                ' HasRunEncoder goes back to 0 together with the device clear, so any code that
                ' reads it sees the encoder as not yet run for the new format.
                wavelevel.HasRunEncoder = 0
            End If
        Catch exc As Exception

        End Try

        Try
            If wavelevel.TempProfileFormat <> wavelevel.ProfileFormat Then
                expressionencoder.ExpressionEnableCaptureDevice()
            End If
        Catch exc As Exception

        End Try

    End Sub
  
    Private Sub PowerPoint_FileOpenGroupbox_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PowerPoint_FileOpenGroupbox.Enter

    End Sub

    ''' <summary>
    ''' Hands off to webcaption.WebCaptionRead. The HandleProcessCorruptedStateExceptions attribute
    ''' lets this Catch also trap corrupted-state exceptions, which .NET otherwise lets pass by
    ''' ordinary catch blocks.
    ''' </summary>
    <System.Runtime.ExceptionServices.HandleProcessCorruptedStateExceptions()> _
    Private Sub WebCaption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            webcaption.WebCaptionRead()
        Catch exc As Exception
        End Try
    End Sub

    <System.Runtime.ExceptionServices.HandleProcessCorruptedStateExceptions()> _
    Private Sub CaptionBrowserRefresh_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CaptionBrowserRefresh_btn.Click
        Try
            Me.CaptionWebBrowser.Refresh()
        Catch exc As Exception
        End Try
    End Sub

    Private Sub CaptionBrowserURLBox_tbox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CaptionBrowserURLBox_tbox.KeyPress
        Try
            If Char.IsWhiteSpace(e.KeyChar) Then
                wavelevel.keyVal = e.KeyChar
                If e.KeyChar = ControlChars.Cr Then
                    If Not HasWebScheme(Me.CaptionBrowserURLBox_tbox.Text) Then
                        ' The prefix is written back into the box, so the user sees the same
                        ' address that the browser was given.
                        Me.CaptionBrowserURLBox_tbox.Text = "http://" & Me.CaptionBrowserURLBox_tbox.Text
                        wavelevel.WebUri = New System.Uri(Me.CaptionBrowserURLBox_tbox.Text)
                        Me.CaptionWebBrowser.Url = wavelevel.WebUri
                    Else
                        wavelevel.WebUri = New System.Uri(Me.CaptionBrowserURLBox_tbox.Text)
                        Me.CaptionWebBrowser.Url = wavelevel.WebUri
                    End If
                End If
            End If
        Catch exc As Exception
        End Try
    End Sub

    Private Sub CaptionBrowserContextMenuStrip_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CaptionBrowserContextMenuStrip.Opening

    End Sub

    ''' <summary>
    ''' Browser-only layout: hides the captioner text box and places the caption browser at left 3,
    ''' top 96, with a height of 480 pixels.
    ''' </summary>
    Private Sub WebCaption_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebCaption_btn.Click
        Try
            Me.CaptionWebBrowser.Visible = True
            Me.CaptionerTextBox.Visible = False
            Me.CaptionWebBrowser.Left = 3
            Me.CaptionWebBrowser.Top = 96
            Me.CaptionWebBrowser.Height = 480
        Catch exc As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Toggles on the captioner box height. Above 100 pixels it switches to split view: a 70-pixel
    ''' text box over a 370-pixel browser at top 210. At 100 or less it hides the browser and grows
    ''' the text box to 470. Because split view leaves the box at 70, each click swaps between split
    ''' view and text only.
    ''' </summary>
    Private Sub CaptionSplitView_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CaptionSplitView_btn.Click
        Try
            If Me.CaptionerTextBox.Height > 100 Then
                Me.CaptionerTextBox.Visible = True
                Me.CaptionWebBrowser.Visible = True
                Me.CaptionWebBrowser.Left = 4
                Me.CaptionWebBrowser.Top = 210
                Me.CaptionWebBrowser.Height = 370
                Me.CaptionerTextBox.Height = 70
            Else
                Me.CaptionerTextBox.Visible = True
                Me.CaptionWebBrowser.Visible = False
                Me.CaptionerTextBox.Height = 470
            End If
        Catch exc As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Steps the caption browser zoom down 100 → 75 → 50 and stays at 50. Any other stored value,
    ''' including an unset level or 125, 150 and 200 from the larger-font handler, jumps to 75; from
    ''' 150 one click gives 75. wavelevel.BrowserZoomLevel is the only record of the current level
    ''' and is shared with the larger-font handler.
    ''' </summary>
    <System.Runtime.ExceptionServices.HandleProcessCorruptedStateExceptions()> _
    Private Sub CaptionFont_Smaller_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CaptionFont_Smaller_btn.Click
        Try
            Select Case wavelevel.BrowserZoomLevel
                Case "100"
                    ' Each click appends another ";zoom:N%" declaration to the body style instead
                    ' of replacing it; the last declaration wins, so the newest level takes
                    ' effect. If no document has loaded, Document or Body is Nothing and this line
                    ' throws. The level assignment below is then skipped, so the stored level
                    ' stays unchanged.
                    With Me.CaptionWebBrowser.Document.Body
                        .Style = .Style & ";zoom:" & "75".ToString() & "%"
                    End With
                    wavelevel.BrowserZoomLevel = "75"
                Case "75"
                    With Me.CaptionWebBrowser.Document.Body
                        .Style = .Style & ";zoom:" & "50".ToString() & "%"
                    End With
                    wavelevel.BrowserZoomLevel = "50"
                Case "50"
                    With Me.CaptionWebBrowser.Document.Body
                        .Style = .Style & ";zoom:" & "50".ToString() & "%"
                    End With
                    wavelevel.BrowserZoomLevel = "50"
                Case Else
                    With Me.CaptionWebBrowser.Document.Body
                        .Style = .Style & ";zoom:" & "75".ToString() & "%"
                    End With
                    wavelevel.BrowserZoomLevel = "75"
            End Select
        Catch exc As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Steps the caption browser zoom up 100 → 125 → 150 → 200, then wraps to 100. Any other stored
    ''' value, such as 75 or 50 left by the smaller-font handler, resets to 100 instead of stepping
    ''' up. From 50, one click gives 100 and the next gives 125.
    ''' </summary>
    <System.Runtime.ExceptionServices.HandleProcessCorruptedStateExceptions()> _
    Private Sub CaptionFont_larger_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CaptionFont_larger_btn.Click
        Try
            Select Case wavelevel.BrowserZoomLevel
                Case "100"
                    With Me.CaptionWebBrowser.Document.Body
                        .Style = .Style & ";zoom:" & "125".ToString() & "%"
                    End With
                    wavelevel.BrowserZoomLevel = "125"
                Case "125"
                    With Me.CaptionWebBrowser.Document.Body
                        .Style = .Style & ";zoom:" & "150".ToString() & "%"
                    End With
                    wavelevel.BrowserZoomLevel = "150"
                Case "150"
                    With Me.CaptionWebBrowser.Document.Body
                        .Style = .Style & ";zoom:" & "200".ToString() & "%"
                    End With
                    wavelevel.BrowserZoomLevel = "200"
                Case "200"
                    With Me.CaptionWebBrowser.Document.Body
                        .Style = .Style & ";zoom:" & "100".ToString() & "%"
                    End With
                    wavelevel.BrowserZoomLevel = "100"
                Case Else
                    With Me.CaptionWebBrowser.Document.Body
                        .Style = .Style & ";zoom:" & "100".ToString() & "%"
                    End With
                    wavelevel.BrowserZoomLevel = "100"
            End Select
        Catch exc As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same stepping as the caption zoom-out, but on WebBrowser1 with its own level,
    ''' wavelevel.WebBrowserZoomLevel, so the two browsers zoom on their own. It goes 100 → 75 → 50,
    ''' holds at 50, and sends unknown values to 75.
    ''' </summary>
    <System.Runtime.ExceptionServices.HandleProcessCorruptedStateExceptions()> _
    Private Sub WebBrowser_zoomout_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebBrowser_zoomout_btn.Click
        Try
            Select Case wavelevel.WebBrowserZoomLevel
                Case "100"
                    With Me.WebBrowser1.Document.Body
                        .Style = .Style & ";zoom:" & "75".ToString() & "%"
                    End With
                    wavelevel.WebBrowserZoomLevel = "75"
                Case "75"
                    With Me.WebBrowser1.Document.Body
                        .Style = .Style & ";zoom:" & "50".ToString() & "%"
                    End With
                    wavelevel.WebBrowserZoomLevel = "50"
                Case "50"
                    With Me.WebBrowser1.Document.Body
                        .Style = .Style & ";zoom:" & "50".ToString() & "%"
                    End With
                    wavelevel.WebBrowserZoomLevel = "50"
                Case Else
                    With Me.WebBrowser1.Document.Body
                        .Style = .Style & ";zoom:" & "75".ToString() & "%"
                    End With
                    wavelevel.WebBrowserZoomLevel = "75"
            End Select
        Catch exc As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Zoom-in for WebBrowser1: cycles 100, 125, 150, 200 and back to 100, and resets any other
    ''' level, including 75 and 50, to 100.
    ''' </summary>
    <System.Runtime.ExceptionServices.HandleProcessCorruptedStateExceptions()> _
    Private Sub WebBrowserZoomIn_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebBrowserZoomIn_btn.Click
        Try
            Select Case wavelevel.WebBrowserZoomLevel
                Case "100"
                    With Me.WebBrowser1.Document.Body
                        .Style = .Style & ";zoom:" & "125".ToString() & "%"
                    End With
                    wavelevel.WebBrowserZoomLevel = "125"
                Case "125"
                    With Me.WebBrowser1.Document.Body
                        .Style = .Style & ";zoom:" & "150".ToString() & "%"
                    End With
                    wavelevel.WebBrowserZoomLevel = "150"
                Case "150"
                    With Me.WebBrowser1.Document.Body
                        .Style = .Style & ";zoom:" & "200".ToString() & "%"
                    End With
                    wavelevel.WebBrowserZoomLevel = "200"
                Case "200"
                    With Me.WebBrowser1.Document.Body
                        .Style = .Style & ";zoom:" & "100".ToString() & "%"
                    End With
                    wavelevel.WebBrowserZoomLevel = "100"
                Case Else
                    With Me.WebBrowser1.Document.Body
                        .Style = .Style & ";zoom:" & "100".ToString() & "%"
                    End With
                    wavelevel.WebBrowserZoomLevel = "100"
            End Select
        Catch exc As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Makes the camera the audio source. It sets SDisableAudioPreviewing to 1 and clears the
    ''' opposite checkbox, so the two boxes act like a radio pair. It then re-enables the encoder
    ''' capture device and stops WaveExControl2 recording.
    ''' </summary>
    Private Sub CameraAsAudioSource_Yes_Cbox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CameraAsAudioSource_Yes_Cbox.Click
        Try
            settingsmanagement.SDisableAudioPreviewing = 1
            Me.CameraAsAudioSource_No_Cbox.Checked = False
        Catch exc As Exception
        End Try

        Try
            expressionencoder.ExpressionEnableCaptureDevice()
        Catch exc As Exception
        End Try

        Try
            Try
                Me.WaveExControl2.RecordStop()
                ' Both spectrum views are rebound to the same WaveEx control after its recording
                ' is stopped.
                Me.SpectrumViewCtrl1.Source = Me.WaveExControl2
                Me.SpectrumViewCtrl2.Source = Me.WaveExControl2
            Catch exc As Exception
                ' The inner and outer handlers report different codes, CAS03 and DAS03. The outer
                ' one fires only if something escapes the inner Try, such as an exception thrown
                ' from inside the inner Catch.
                errorhandling.ErrorHandler("CAS03")
            End Try
        Catch exc As Exception
            errorhandling.ErrorHandler("DAS03")
        End Try
    End Sub

    ''' <summary>
    ''' Switches back to separate microphone capture. When SUseExpressionMixer is 0, it replaces
    ''' WaveExControl2 with a new instance bound to the device chosen in cboAudioSource1, rebinds
    ''' both spectrum views and starts recording. With the mixer setting on, only the flag, the
    ''' checkbox and the capture device change.
    ''' </summary>
    Private Sub CameraAsAudioSource_No_Cbox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CameraAsAudioSource_No_Cbox.Click
        Try
            settingsmanagement.SDisableAudioPreviewing = 0
            Me.CameraAsAudioSource_Yes_Cbox.Checked = False
        Catch exc As Exception
        End Try

        Try
            If settingsmanagement.SUseExpressionMixer = 0 Then
                ' The old control is stopped before the field is replaced, because once it is
                ' reassigned this code can no longer reach the old instance to stop it.
                Me.WaveExControl2.RecordStop()
                wavelevel.AudioDevice1 = CStr(Me.cboAudioSource1.SelectedItem)
                Me.WaveExControl2 = New TAPIEx.WaveExNet.WaveExControl()
                Me.WaveExControl2.AboutLicenseKey = "YOUR-WAVEEX-LICENSE-KEY"
                ' The input device and both spectrum sources are set before Record starts capture,
                ' so the views follow the new control from its first sample.
                Me.WaveExControl2.WaveInDevice = wavelevel.AudioDevice1
                Me.SpectrumViewCtrl1.Source = Me.WaveExControl2
                Me.SpectrumViewCtrl2.Source = Me.WaveExControl2
                Me.WaveExControl2.Record("")
            End If
        Catch exc As Exception
            errorhandling.ErrorHandler("CAS03")
        End Try

        Try
            ' The encoder capture device is re-enabled last, after the WaveEx source has been
            ' rebuilt.
            expressionencoder.ExpressionEnableCaptureDevice()
        Catch exc As Exception
        End Try
    End Sub

    Private Sub CameraAsAudioSource_Yes_Cbox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CameraAsAudioSource_Yes_Cbox.CheckedChanged

    End Sub

    Private Sub WhiteBoardTextEntryBox_tbox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WhiteBoardTextEntryBox_tbox.Click
        Try
            ' Clicking the whiteboard entry box moves keyboard focus to the form itself.
            Me.Focus()
        Catch exc As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds a Regular font from the dialog's current family at the size picked in the dropdown.
    ''' It applies the font to the follow label, stores it back in the dialog so later text uses it,
    ''' then re-runs the whiteboard text handler to apply the change. An item that CInt cannot
    ''' convert throws, and the fonts stay as they were.
    ''' </summary>
    Private Sub Whiteboard_fontsize_dropdown_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Whiteboard_fontsize_dropdown.SelectedIndexChanged
        Dim NewFont As System.Drawing.Font
        Try
            NewFont = New System.Drawing.Font(Me.Whiteboard_FontDialog.Font.FontFamily, CInt(Me.Whiteboard_fontsize_dropdown.SelectedItem.ToString()), System.Drawing.FontStyle.Regular)
            Me.WhiteBoardTextFollow_label.Font = NewFont
            With Me.Whiteboard_FontDialog
                .Font = NewFont
            End With
            Whiteboard_text_btn_Click(Me.Whiteboard_text_btn, e)
        Catch exc As Exception
        End Try
    End Sub

    Private Sub GTrackBar1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GTrackBar1.ValueChanged
        Try
            ' The mix level is applied only for VIDEO and VDESKTOP profiles; for other formats the
            ' slider leaves the encoder untouched.
            If wavelevel.ProfileFormat = "VIDEO" Or wavelevel.ProfileFormat = "VDESKTOP" Then
                ' The 0–100 slider maps to a 0–1 mix level, e.g. 75 gives 0.75. For VDESKTOP too the
                ' microphone is on encoderjob (encoderdesktopjob only previews the camera).
                expressionencoder.encoderjob.DeviceSources(0).SetAudioInputMixLevel(settingsmanagement.SAudioInputLine, Me.GTrackBar1.Value / 100)
            End If
        Catch exc As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Selects the first custom video input when input switching is set to 1. VIDEO drives
    ''' encoderjob and VDESKTOP drives encoderdesktopjob; the two format tests exclude each other,
    ''' so at most one job changes per click.
    ''' </summary>
    Private Sub videoinput1_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles videoinput1_btn.Click
        Try
            If settingsmanagement.SEnableVideoInputSwitching = 1 And wavelevel.ProfileFormat = "VIDEO" Then
                expressionencoder.encoderjob.DeviceSources(0).EnableInputVideoLine(settingsmanagement.SCustomVideoInput)
            End If
            If settingsmanagement.SEnableVideoInputSwitching = 1 And wavelevel.ProfileFormat = "VDESKTOP" Then
                expressionencoder.encoderdesktopjob.DeviceSources(0).EnableInputVideoLine(settingsmanagement.SCustomVideoInput)
            End If
        Catch exc As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same as the first input button, but selects SCustomVideoInputSecond on whichever job matches
    ''' the current format.
    ''' </summary>
    Private Sub videoinput2_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles videoinput2_btn.Click
        Try
            If settingsmanagement.SEnableVideoInputSwitching = 1 And wavelevel.ProfileFormat = "VIDEO" Then
                expressionencoder.encoderjob.DeviceSources(0).EnableInputVideoLine(settingsmanagement.SCustomVideoInputSecond)
            End If
            If settingsmanagement.SEnableVideoInputSwitching = 1 And wavelevel.ProfileFormat = "VDESKTOP" Then
                expressionencoder.encoderdesktopjob.DeviceSources(0).EnableInputVideoLine(settingsmanagement.SCustomVideoInputSecond)
            End If
        Catch exc As Exception
        End Try
    End Sub

    Private Sub StatusCodeRight_label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusCodeRight_label.Click
        Try
            ' Clicking the right status label replaces its text with CLR.
            Me.StatusCodeRight_label.Text = "CLR"
        Catch exc As Exception
        End Try
    End Sub

    Private Sub PreviewContextMenuStrip_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles PreviewContextMenuStrip.Opening

    End Sub

    ''' <summary>
    ''' These context-menu items forward to the matching button handlers and pass that button as
    ''' sender, so the shared code runs as if the button had been clicked.
    ''' </summary>
    Private Sub PreviewStrip_home_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewStrip_home.Click
        Try
            PreviewHome_btn_Click(Me.PreviewHome_btn, e)
        Catch exc As Exception
        End Try
    End Sub

    Private Sub ViewInPlayerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewInPlayerToolStripMenuItem.Click
        Try
            PlayLocal_Click(Me.PlayLocal, e)
        Catch exc As Exception
        End Try
    End Sub

    Private Sub ViewInBrowserToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewInBrowserToolStripMenuItem.Click
        Try
            ViewBrowser_btn_Click(Me.ViewBrowser_btn, e)
        Catch exc As Exception
        End Try
    End Sub

    Private Sub ViewInFlashToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewInFlashToolStripMenuItem.Click
        Try
            FlashPlay_btn_Click(Me.FlashPlay_btn, e)
        Catch exc As Exception
        End Try
    End Sub

    Private Sub OpenInFileManagerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenInFileManagerToolStripMenuItem.Click
        Try
            BrowseFolder_btn_Click(Me.BrowseFolder_btn, e)
        Catch exc As Exception
        End Try
    End Sub

    Private Sub CreatePodcastFlashToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreatePodcastFlashToolStripMenuItem.Click
        Try
            CreateLocalPodcast_btn_Click_1(Me.CreateLocalPodcast_btn, e)
        Catch exc As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the checkbox into wavelevel.AutoWebCaption (1 when checked, 0 otherwise), which the
    ''' mouse-up handler checks before sending a selection.
    ''' </summary>
    Private Sub AutoCaption_cbox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoCaption_cbox.CheckedChanged
        Try
            If Me.AutoCaption_cbox.CheckState = CheckState.Checked Then
                wavelevel.AutoWebCaption = 1
            Else
                wavelevel.AutoWebCaption = 0
            End If
        Catch exc As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The mouse handlers are attached each time a document finishes loading, because every new
    ''' page brings a new Body element with no handlers on it.
    ''' </summary>
    <System.Runtime.ExceptionServices.HandleProcessCorruptedStateExceptions()> _
    Private Sub CaptionWebBrowser_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles CaptionWebBrowser.DocumentCompleted
        Try
            With Me.CaptionWebBrowser.Document
                AddHandler .Body.MouseEnter, AddressOf CaptionWebBrowser_MouseEnter
                AddHandler .Body.MouseLeave, AddressOf CaptionWebBrowser_MouseLeave
                AddHandler .Body.MouseUp, AddressOf CaptionWebBrowser_MouseUp
            End With
        Catch exc As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Pointer inside the page: clears the cancel flag so a following mouse-up may send a caption.
    ''' </summary>
    <System.Runtime.ExceptionServices.HandleProcessCorruptedStateExceptions()> _
    Private Sub CaptionWebBrowser_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            wavelevel.CancelAutoWebCaption = 0
        Catch exc As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Pointer left the page: sets the cancel flag, which blocks the mouse-up handler until the
    ''' pointer enters again.
    ''' </summary>
    <System.Runtime.ExceptionServices.HandleProcessCorruptedStateExceptions()> _
    Private Sub CaptionWebBrowser_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            wavelevel.CancelAutoWebCaption = 1
        Catch exc As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Auto-captioning: on mouse-up it reads the current selection through MSHTML and, while
    ''' recording, sends it as a caption. It acts only when AutoWebCaption is 1 and
    ''' CancelAutoWebCaption is not 1.
    ''' </summary>
    <System.Runtime.ExceptionServices.HandleProcessCorruptedStateExceptions()> _
    Private Sub CaptionWebBrowser_MouseUp(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If wavelevel.AutoWebCaption = 1 And Not (wavelevel.CancelAutoWebCaption = 1) Then
                Dim Selection As mshtml.IHTMLSelectionObject
                Dim HtmlDocument As mshtml.IHTMLDocument2 = CType(Me.CaptionWebBrowser.Document.DomDocument, mshtml.IHTMLDocument2)
                Selection = HtmlDocument.selection
                If Selection IsNot Nothing Then
                    Dim TextRange As mshtml.IHTMLTxtRange = CType(Selection.createRange(), mshtml.IHTMLTxtRange)
                    ' Nothing is sent for an empty selection or when Isrecording is not 1.
                    ' IsCaptioning and the black status colour are set even when the text repeats
                    ' the last caption.
                    If Not (TextRange.text = "") And wavelevel.Isrecording = 1 Then
                        Me.Status_txt.ForeColor = System.Drawing.Color.Black
                        wavelevel.IsCaptioning = 1
                        ' A repeat of the last sent text is held back, so releasing the mouse
                        ' again on the same highlighted text sends nothing new.
                        If wavelevel.LastAutoCaptionString <> TextRange.text Then
                            wavelevel.LastAutoCaptionString = TextRange.text
                            ' Runs of whitespace, line breaks included, collapse to one space; a
                            ' selection spread over two lines with indentation becomes a single
                            ' line before ExpressInsertCaption receives it.
                            wavelevel.SpaceRemovedString = Regex.Replace(TextRange.text, "\s+", " ")
                            expressionencoder.ExpressInsertCaption(wavelevel.SpaceRemovedString)
                            Me.Status_txt.Text = "Captioning Sent"
                            Me.CaptionerTextBox.Text = ""
                            ' The captioner box ends up showing exactly the cleaned text that was
                            ' sent.
                            Me.CaptionerTextBox.Text = wavelevel.SpaceRemovedString
                        End If
                    End If
                End If
            End If
        Catch exc As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Context-menu route for the same capture logic as the mouse-up handler, but without the
    ''' AutoWebCaption and pointer-position checks. Only an item whose text is "Capture" does
    ''' anything.
    ''' </summary>
    <System.Runtime.ExceptionServices.HandleProcessCorruptedStateExceptions()> _
    Public Sub CaptionBrowserContextMenuStrip_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles CaptionBrowserContextMenuStrip.ItemClicked
        Dim Selection As mshtml.IHTMLSelectionObject
        Dim HtmlDocument As mshtml.IHTMLDocument2
        Dim TextRange As mshtml.IHTMLTxtRange
        Try
            Select Case e.ClickedItem.ToString()
                Case "Capture"
                    Try
                        HtmlDocument = CType(Me.CaptionWebBrowser.Document.DomDocument, mshtml.IHTMLDocument2)
                        Selection = HtmlDocument.selection
                        If Selection IsNot Nothing Then
                            TextRange = CType(Selection.createRange(), mshtml.IHTMLTxtRange)
                            If Not (TextRange.text = "") And wavelevel.Isrecording = 1 Then
                                Me.Status_txt.ForeColor = System.Drawing.Color.Black
                                wavelevel.IsCaptioning = 1
                                ' LastAutoCaptionString is shared with the mouse-up handler, so
                                ' text already sent by one route is not sent again by the other.
                                If wavelevel.LastAutoCaptionString <> TextRange.text Then
                                    wavelevel.LastAutoCaptionString = TextRange.text
                                    wavelevel.SpaceRemovedString = Regex.Replace(TextRange.text, "\s+", " ")
                                    expressionencoder.ExpressInsertCaption(wavelevel.SpaceRemovedString)
                                    Me.Status_txt.Text = "Captioning Sent"
                                    Me.CaptionerTextBox.Text = ""
                                    Me.CaptionerTextBox.Text = wavelevel.SpaceRemovedString
                                End If
                            End If
                        End If
                    Catch exc As Exception
                    End Try
            End Select
        Catch exc As Exception
        End Try
    End Sub

    Private Sub RefreshPPTFileBrowser_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshPPTFileBrowser_btn.Click
        Try
            ' Calls Refresh on PowerPoint_File1; any exception it raises is ignored.
            Me.PowerPoint_File1.Refresh()
        Catch exc As Exception
        End Try
    End Sub

End Class
