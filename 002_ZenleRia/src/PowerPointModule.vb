' Embeds a PowerPoint slide show in the main window, lets the user steer it, and can export every
' slide as a PNG. PowerPointOpen drops any previous automation session, starts PowerPoint, opens
' the file and runs the slide show sized to frmSS. It then takes the "screenClass" form and makes
' it a child of frmSS. The navigation, capture, close and export routines all work through
' oPPTApp.ActivePresentation.SlideShowWindow.View, so they assume PowerPointOpen has already
' succeeded. PowerPointAppLoaded is set to 1 only at the end of a successful open, and a later
' open reads it to decide whether old objects need closing. Most steps have their own Try, so a
' failure is reported under a short code and the following steps still run.
Imports Microsoft.office.interop
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop.PowerPoint
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports System.Drawing.Imaging

Module PowerPointModule

    ''' <summary>
    ''' Used as the embedded window's caption and as the CaptureMode value when a slide is captured.
    ''' </summary>
    Const APP_NAME = "PowerPoint"
    Const ppShowTypeSpeaker As Short = 3 'PpSlideShowType.ppShowTypeSpeaker
    Const ppShowTypeInWindow As Short = 1000
    ''' <summary>
    ''' Shared automation state that PowerPointOpen sets. PowerPointEnd also replaces it with the
    ''' object it creates.
    ''' </summary>
    Public oPPTApp As Microsoft.Office.Interop.PowerPoint.Application = Nothing  'PowerPoint.Application object
    ''' <summary>
    ''' Presentation opened by PowerPointOpen. Several routines treat Nothing here as "no
    ''' presentation loaded".
    ''' </summary>
    Public oPPTPres As Microsoft.Office.Interop.PowerPoint.Presentation = Nothing  'PowerPoint.Presentation object
    Public hWndChild As IntPtr
    ''' <summary>
    ''' Set by PowerPointOpen and read by PowerPointExport, which draws this window into each slide
    ''' bitmap.
    ''' </summary>
    Public screenClassWindow As Form
    Const SRCCOPY = &HCC0020

    Private Declare Ansi Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As Integer) As Integer
    Private Declare Ansi Function SetParent Lib "user32" (ByVal hWndChild As Integer, ByVal hWndNewParent As Integer) As Integer
    Private Declare Ansi Function SetWindowText Lib "user32" Alias "SetWindowTextA" (ByVal hwnd As Integer, ByVal lpString As String) As Integer

    Private Declare Ansi Function RegValue Lib "user32" (ByVal Hive As Microsoft.Win32.RegistryHive, ByVal Key As String, ByVal ValueName As String) As String

    Private Declare Auto Function GetWindowDC Lib "user32" (ByVal hwnd As IntPtr) As IntPtr
    Private Declare Auto Function BitBlt Lib "gdi32.dll" (ByVal hdcDest As IntPtr, ByVal nXDest As Integer, ByVal nYDest As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal dwRop As Integer) As Boolean

#Region " PowerPoint Integration Consolidated Code "

#Region " PowerPoint Integration Consolidated Procedures "


    ''' <summary>
    ''' Runs PowerPointOpen and turns any exception that escapes it into the PPOZ1 report.
    ''' </summary>
    Sub PowerPointThreadOpen(ByVal PowerPointPath As String)
        Try
            PowerPointOpen(PowerPointPath)
        Catch ex As Exception
            ErrorHandler("PPOZ1")
        End Try

    End Sub
    <System.Runtime.ExceptionServices.HandleProcessCorruptedStateExceptions()>
    Sub AttachPowerPoint()

    End Sub

    <System.Runtime.ExceptionServices.HandleProcessCorruptedStateExceptions()>
    Sub PowerPointOpen(ByVal PowerPointPath As String)
        Try

        Catch ex As Exception


        End Try


        Try
            ' frmSS is made visible before the slide show starts, because its pixel size later
            ' sets the show window's size.
            Mainscreen.frmSS.Visible = True
        Catch ex As Exception
            Mainscreen.Status_txt.Text = "PPR1"
        End Try

        Try
            ' Closes presentations from the highest index down, because closing one shifts the
            ' indices after it. With Count = 3 the loop closes items 3, 2, then 1.
            If PowerPointAppLoaded = 1 Then
                With oPPTApp.Presentations
                    i = .Count
                    While i >= 1
                        .Item(CObj(i)).Close()
                        i = i - 1
                    End While
                End With

            End If
        Catch ex As Exception
        End Try
        Try
            If PowerPointAppLoaded = 1 Then
                ' Only the reference is cleared here; the previous PowerPoint instance is not told
                ' to quit.
                If (oPPTApp Is Nothing) = False Then
                    oPPTApp = Nothing
                End If
            End If
        Catch ex As Exception
            ErrorHandler("PPZ1")
        End Try

        Try
            RunCodeStats("PPTA3")
            If PowerPointAppLoaded = 1 Then
                'Close the presentation if necessary
                Try
                    ' This inner Try absorbs the error raised when oPPTPres was already closed by
                    ' the loop above.
                    With oPPTPres
                        .Close()
                    End With
                Catch ex As Exception

                End Try

                If (oPPTPres Is Nothing) = False Then
                    oPPTPres = Nothing
                End If
            End If
        Catch ex As Exception
            ErrorHandler("PPA1")
        End Try
        Try
            Mainscreen.PowerPoint_FileOpenGroupbox.Visible = False
        Catch ex As Exception
            ErrorHandler("PPAR")
        End Try

        Try
            RunCodeStats("PPTA5")
            'Create a new PowerPoint Application object
            oPPTApp = CreateObject("PowerPoint.Application")
        Catch ex As Exception
            ErrorHandler("PPC1")
        End Try

        Try
            'If the App object exists and we have a file path, continue.
            If (oPPTApp Is Nothing) = False Then
                'Open the specified presentation
                oPPTPres = oPPTApp.Presentations.Open(PowerPointPath, (MsoTriState.msoTrue), (MsoTriState.msoTrue), (MsoTriState.msoFalse))
                ' Turning the Assistant off can fail where that feature is absent, so errors here
                ' are ignored.
                Try
                    oPPTApp.Assistant.On = False
                    oPPTApp.Assistant.AssistWithHelp = False
                Catch ex As Exception
                End Try
                'If the Presentation object exists and has been setup, continue.

                'Run the presentation slideshow

                If (oPPTPres Is Nothing) = False Then
                    With oPPTPres
                        With .SlideShowSettings
                            ' Each setting has its own Try, so a setting that fails to apply does
                            ' not stop the rest.
                            Try
                                .ShowWithAnimation = MsoTriState.msoFalse
                            Catch ex As Exception
                                ErrorHandler("PPC2A")
                            End Try
                            Try
                                .ShowWithNarration = MsoTriState.msoFalse
                            Catch ex As Exception
                                ErrorHandler("PPC2B")
                            End Try
                            Try
                                .LoopUntilStopped = MsoTriState.msoFalse
                            Catch ex As Exception
                                ErrorHandler("PPC2C")
                            End Try
                            Try
                                .AdvanceMode = PpSlideShowAdvanceMode.ppSlideShowManualAdvance
                            Catch ex As Exception
                                ErrorHandler("PPC2D")
                            End Try
                            Try
                                .ShowScrollbar = MsoTriState.msoFalse
                            Catch ex As Exception
                                ErrorHandler("PPC2E")
                            End Try
                            Try
                                ' This overrides the ShowWithAnimation value set above: animations
                                ' are shown only when the pen-mode box is checked.
                                If mainscreen.pptPenMode.CheckState = CheckState.Checked Then
                                    .ShowWithAnimation = MsoTriState.msoTrue
                                Else
                                    .ShowWithAnimation = MsoTriState.msoFalse
                                End If
                            Catch ex As Exception
                                ErrorHandler("PPC2F")
                            End Try
                            Try
                                With oPPTPres
                                    If mainscreen.pptPenMode.Checked Then
                                        ' Pen mode runs the show as a speaker show; otherwise it
                                        ' runs in kiosk mode.
                                        oPPTPres.SlideShowSettings.ShowType = Microsoft.Office.Interop.PowerPoint.PpSlideShowType.ppShowTypeSpeaker
                                    Else

                                        oPPTPres.SlideShowSettings.ShowType = Microsoft.Office.Interop.PowerPoint.PpSlideShowType.ppShowTypeKiosk

                                    End If
                                End With
                            Catch ex As Exception
                                ErrorHandler("PPTAB")
                            End Try
                            Try
                                .AdvanceMode = PpSlideShowAdvanceMode.ppSlideShowManualAdvance
                            Catch ex As Exception
                                ErrorHandler("PPC2G")
                            End Try

                            ' Run returns the slide show window, whose size is in points. frmSS
                            ' pixels are converted, so at 96 DPI a width of 1024 px becomes 768
                            ' pt.
                            With .Run()
                                .Width = FromPixelsX(mainscreen.frmSS.Width, ScaleMode.Points)
                                .Height = FromPixelsY(mainscreen.frmSS.Height, ScaleMode.Points)
                                .Left = 0
                            End With
                        End With
                    End With
                End If
            Else
                ' PowerPoint could not be created (PPC1): the Catch below tells the user and shows
                ' the file chooser again.
                Throw New Exception("PPC1")
            End If

            ' If no such form is open, First throws and this Try swallows it. The open still
            ' counts as successful, but screenClassWindow keeps its old value.
            Try
                Dim s As String = "screenClass"
                ' The first top-level window of this class is taken whatever its title. Making it a
                ' child of frmSS shows the slide show inside the main window.
                screenClassWindow = System.Windows.Forms.Application.OpenForms.Cast(Of Form).First(Function(f) f.TopLevel And f.GetType().Name = s)
                screenClassWindow.TopLevel = False
                screenClassWindow.Parent = mainscreen.frmSS
                screenClassWindow.Show()
                screenClassWindow.Text = APP_NAME
            Catch ex As Exception

            End Try

            Try
                ' The flag is set only after every step above; the outer Catch resets it to 0.
                PowerPointAppLoaded = 1
            Catch ex As Exception

            End Try
        Catch ex As Exception
            ' On failure the file-open group box and button come back so the user can pick another
            ' file.
            PowerPointAppLoaded = 0
            Mainscreen.PowerPoint_FileOpenGroupbox.Visible = True
            ErrorHandler("PPT1F")
            FormResponse = 9999
            OpenMessageBox("Mainscreen", "", "Unable to open Presentation. PowerPoint may not be installed on this system!", 0, 1)
            ' Waits until FormResponse changes from 9999 to 1 or 0, keeping Mainscreen repainted
            ' while the message box is up.
            Do Until FormResponse = 1 Or FormResponse = 0
                Mainscreen.Update()
                Sleep(1)
            Loop
            Mainscreen.Powerpoint_OpenPresentation_btn.Enabled = True
            Mainscreen.PowerPoint_FileOpenGroupbox.Visible = True
        End Try

    End Sub
    <System.Runtime.ExceptionServices.HandleProcessCorruptedStateExceptions()>
    Sub PowerPointEnd()

        Try
            ' The COM object created from this class id is cast to a PowerPoint Application and
            ' stored in oPPTApp, replacing the current reference.
            Dim ProgId As New Guid("91493441-5A91-11CF-8700-00AA0060263B")
            oPPTApp = CType(Activator.CreateInstance(Type.GetTypeFromCLSID(ProgId)), Microsoft.Office.Interop.PowerPoint.Application)
            ' ESC goes to whichever window has focus, then the active presentation's show is
            ' exited. A failure in either step is reported as PEN1.
            My.Computer.Keyboard.SendKeys("{ESC}")

            oPPTApp.ActivePresentation.SlideShowWindow.View.Exit()
        Catch ex As Exception

            ErrorHandler("PEN1")
        End Try
    End Sub
    <System.Runtime.ExceptionServices.HandleProcessCorruptedStateExceptions()>
    Sub PowerPointPrevSlide()
        Try

            ' If the index cannot be read, CurrentSlide keeps its previous value.
            If oPPTApp Is Nothing = False Then
                Try
                    CurrentSlide = oPPTApp.ActivePresentation.SlideShowWindow.View.Slide.SlideIndex
                Catch
                End Try
            End If
            If oPPTApp Is Nothing = False Then
                ' On slide 1 the show wraps around to the last slide.
                If CurrentSlide = 1 Then
                    Try
                        oPPTApp.ActivePresentation.SlideShowWindow.View.Last()
                    Catch
                    End Try
                Else
                    Try
                        CurrentSlide = oPPTApp.ActivePresentation.SlideShowWindow.View.Slide.SlideIndex
                        CurrentSlide = Val(CurrentSlide)
                        ' The entry transition of the slide being moved back to is cleared, so it
                        ' appears without an effect. From slide 4, slide 3's EntryEffect becomes
                        ' none, then Previous shows slide 3.
                        oPPTApp.ActivePresentation.Slides.Item(CurrentSlide - 1).SlideShowTransition.EntryEffect = PpEntryEffect.ppEffectNone
                        oPPTApp.ActivePresentation.SlideShowWindow.View.Previous()
                    Catch
                    End Try
                End If
            End If
        Catch
        End Try
    End Sub
    <System.Runtime.ExceptionServices.HandleProcessCorruptedStateExceptions()>
    Sub PowerPointFirstSlide()
        Try
            With oPPTApp.ActivePresentation.SlideShowWindow.View
                ' GotoSlide is called with ResetSlide true, so slide 1's animations start over. If
                ' this throws, View.First is tried instead.
                .GotoSlide(1, MsoTriState.msoTrue)
            End With

        Catch ex As Exception

            Try
                oPPTApp.ActivePresentation.SlideShowWindow.View.First()
            Catch
            End Try
        End Try
    End Sub
    <System.Runtime.ExceptionServices.HandleProcessCorruptedStateExceptions()>
    Sub PowerPointNextSlide()
        Try
            ' If reading the index fails, the comparison below uses the previous CurrentSlide
            ' value.
            CurrentSlide = oPPTApp.ActivePresentation.SlideShowWindow.View.Slide.SlideIndex
            CurrentSlide = Val(CurrentSlide)


        Catch
        End Try
        Try
            ' On the last slide the show wraps to the first. Otherwise the next slide's entry
            ' effect is cleared before advancing, so with 10 slides and CurrentSlide 3, slide 4
            ' loses its transition.
            If CurrentSlide <> oPPTApp.ActivePresentation.Slides.Count Then
                oPPTApp.ActivePresentation.Slides.Item(CurrentSlide + 1).SlideShowTransition.EntryEffect = PpEntryEffect.ppEffectNone

                oPPTApp.ActivePresentation.SlideShowWindow.View.Next()
            Else
                oPPTApp.ActivePresentation.SlideShowWindow.View.First()
            End If
        Catch
        End Try
    End Sub
    <System.Runtime.ExceptionServices.HandleProcessCorruptedStateExceptions()>
    Sub PowerPointClose()

        Try
            ' Clears any pen ink on the current slide before closing; errors are ignored when no
            ' show is running.
            oPPTApp.ActivePresentation.SlideShowWindow.View.EraseDrawing()

        Catch
        End Try

        Try
            ' PowerPoint is closed and quit only when PowerPointOpen left a presentation in
            ' oPPTPres.
            If oPPTPres Is Nothing = False Then
                oPPTApp.ActivePresentation.Close()
                oPPTApp.Quit()
            End If
            If oPPTPres Is Nothing = False Then
                oPPTApp.ActivePresentation.Close()
                oPPTApp.Quit()

            End If

        Catch
        End Try

    End Sub
    <System.Runtime.ExceptionServices.HandleProcessCorruptedStateExceptions()>
    Sub SendPowerPointSlide()

        Try
            ' Reading the slide index doubles as a check that a slide show is running; if it
            ' throws, the user is told and the routine returns.
            CurrentSlide = oPPTApp.ActivePresentation.SlideShowWindow.View.Slide.SlideIndex
        Catch ex As Exception
            FormResponse = 9999
            OpenMessageBox("Mainscreen", "", "No presentation is currently open!", 0, 1)
            Do Until FormResponse = 1 Or FormResponse = 0
                Mainscreen.Update()
                Sleep(1)
            Loop
            Exit Sub
        End Try
        Try
            ' CaptureMode is set before CaptureBitmap so the capture is tagged as coming from
            ' PowerPoint.
            CaptureMode = APP_NAME
            If Not oPPTPres Is Nothing Then
                Mainscreen.CaptureBitmap()
            End If
        Catch ex As Exception
            ErrorHandler("PCAP1")
        End Try

    End Sub

    <System.Runtime.ExceptionServices.HandleProcessCorruptedStateExceptions()>
    Public Sub PowerPointExportThreadCaller()
        Try

            PowerPointExport()


        Catch ex As Exception
            ' Re-enables the export button only when an exception escapes PowerPointExport.
            Mainscreen.PowerPoint_ExportPresentation_btn.Enabled = True
            ErrorHandler("PPEX1")
        End Try
    End Sub

    <System.Runtime.ExceptionServices.HandleProcessCorruptedStateExceptions()>
    Sub PowerPointExport()
        Try
            Mainscreen.PowerPoint_FileOpenGroupbox.Visible = False
        Catch ex As Exception
            ErrorHandler("PEX10")
        End Try

        Try
            ' With no presentation loaded, the user is told, the open controls are restored, and
            ' nothing is exported.
            If (oPPTPres Is Nothing) = True Then
                FormResponse = 9999
                OpenMessageBox("Mainscreen", "", "No Presentation has been loaded. Exporting is not possible at this time.", 0, 1)
                Do Until FormResponse = 1 Or FormResponse = 0
                    Mainscreen.Update()
                    Sleep(1)
                Loop
                Mainscreen.PowerPoint_FileOpenGroupbox.Visible = True

                Exit Sub
            End If
        Catch ex As Exception
            ErrorHandler("PEX12")
        End Try

        Try
            If Not oPPTPres Is Nothing Then
                ' Cancelling the folder dialog ends the export before anything is written.
                If Not mainscreen.ExportPowerPointFolderDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ErrorHandler("PEX14")
        End Try
        Try
            If Not oPPTPres Is Nothing Then
                ExportPPTFilesLocation = Mainscreen.ExportPowerPointFolderDialog.SelectedPath
                ' The selected path is copied into ExportPPTFilesLocation before the dialog is
                ' disposed.
                Mainscreen.ExportPowerPointFolderDialog.Dispose()
            End If
        Catch ex As Exception
            ErrorHandler("PEX16")
        End Try

        Try
            ' Starting at slide 1 keeps each file number equal to its slide index.
            oPPTApp.ActivePresentation.SlideShowWindow.View.First()
        Catch ex As Exception
            ErrorHandler("PEX18")
        End Try

        Dim bm As Bitmap
        Dim me_gr As Graphics
        Dim bm_hdc As IntPtr

        Dim me_hdc As IntPtr

        Try
            ' Any exception inside this loop ends the export at the failing slide, and the error
            ' is reported as PEX20.
            tempmaxslide = oPPTApp.ActivePresentation.Slides.Count
            TruncatedPowerPointLocation = ""
            For i = 1 To tempmaxslide
                tempheight = ImageWidth / (mainscreen.frmSS.Width / mainscreen.frmSS.Height)
                Dim g As Graphics = mainscreen.CreateGraphics()
                ' The bitmap has frmSS's pixel size, matching the area the embedded show window
                ' fills.
                bm = New Bitmap(mainscreen.frmSS.Width, mainscreen.frmSS.Height, g)
                me_gr = Graphics.FromImage(bm)
                bm_hdc = me_gr.GetHdc

                ' The slide show window fills frmSS from its top-left corner; it is drawn into the
                ' bitmap.
                screenClassWindow.DrawToBitmap(bm, New Rectangle(0, 0, bm.Width, bm.Height))

                me_gr.ReleaseHdc(bm_hdc)
                ' File names are zero-padded to four digits: slide 7 is saved as 0007.png, slide
                ' 42 as 0042.png and slide 123 as 0123.png.
                If i < 10 Then
                    TruncatedPowerPointLocation = "000"
                End If
                If i >= 10 And i < 100 Then
                    TruncatedPowerPointLocation = "00"
                End If
                If i >= 100 Then
                    TruncatedPowerPointLocation = "0"
                End If
                bm.Save(IO.Path.Combine(ExportPPTFilesLocation, TruncatedPowerPointLocation & i & ".png"), ImageFormat.Png)

                ' The capture is taken before Next, so each file holds the slide shown when it was
                ' drawn.
                mainscreen.Update()
                oPPTApp.ActivePresentation.SlideShowWindow.View.Next()
            Next
        Catch ex As Exception
            ErrorHandler("PEX20")
        End Try
        Try
            bm = Nothing
            me_gr = Nothing
            bm_hdc = Nothing
            me_hdc = Nothing
        Catch ex As Exception
        End Try

        Try
            ' After exporting, the show goes back to slide 1.
            oPPTApp.ActivePresentation.SlideShowWindow.View.First()
        Catch ex As Exception
            ErrorHandler("PEXP22")
        End Try


        Try
            If Not (oPPTPres Is Nothing) Then
                FormResponse = 9999

                ' The confirmation is shown only when a presentation is still loaded; the loop
                ' below waits for FormResponse to become 1 or 0.
                OpenMessageBox("Mainscreen", "", "Slides have been exported. You can view these slides from the Image Browser (Show PPT Export Folder).", 0, 1)
                Do Until FormResponse = 1 Or FormResponse = 0
                    Mainscreen.Update()
                    Sleep(1)
                Loop
            End If
        Catch ex As Exception
        End Try
    End Sub

    <System.Runtime.ExceptionServices.HandleProcessCorruptedStateExceptions()>
    Sub PowerPointLast()
        Try
            ' Jumps to the last slide. Errors are ignored when no slide show is running.
            oPPTApp.ActivePresentation.SlideShowWindow.View.Last()

        Catch
        End Try
    End Sub


#End Region
#End Region


End Module
