''' <summary>
''' Windows form for entering and checking a registration response code. On load it disables
''' Mainscreen, shows the current registration level from sIsRegistered and the hardware status, and
''' calls DisplaytheChallenge. The user copies the four challenge boxes, then pastes or types a
''' four-part response. Submit joins the response boxes and compares the result with
''' CorrectResponseStringLight and CorrectResponseStringPro. A match sets sIsRegistered, saves
''' My.Settings.sResponseString and rewrites registration.xml through RegisterIt. A second panel,
''' gated by AuthorizationCode, fills and copies generator response codes. Modal prompts set
''' FormResponse to -9999, open OpenMessageBox, and then poll until FormResponse becomes 1.
''' </summary>
Public Class Registration

    Private Sub Registration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The main window stays disabled until AthorizationFormClose_btn re-enables it;
            ' Generator_Close_btn closes this form without changing Mainscreen.Enabled.
            Mainscreen.Enabled = False
        Catch ex As Exception
        End Try

        Try
            Me.CenterToParent()
        Catch ex As Exception
        End Try

        Try

        Catch ex As Exception
        End Try
        Try

            ' Only the values 0, 1 and 2 are mapped; any other value leaves the label text as
            ' designed.
            If sIsRegistered = 1 Then
                RegistrationStatus_label.Text = "Registration Status: Studio Express Registered"
                RegistrationStatus_label.ForeColor = Color.DarkGreen

            End If

            If sIsRegistered = 2 Then
                RegistrationStatus_label.Text = "Registration Status: Studio Pro Edition Registered"
                RegistrationStatus_label.ForeColor = Color.DarkGreen

            End If

            If sIsRegistered = 0 Then
                RegistrationStatus_label.Text = "Registration Status: Not Registered"
                RegistrationStatus_label.ForeColor = Color.DarkRed

            End If


            Try
                HardwareStatus_tbox.Text = HardwareRegistrationStatus
            Catch ex As Exception
            End Try

        Catch ex As Exception
        End Try
        Try

            ' Failures here are reported as RGDC1, while the status code blocks above swallow
            ' their errors silently.
            DisplaytheChallenge()
        Catch ex As Exception
            ErrorHandler("RGDC1")
        End Try
    End Sub

    Private Sub AthorizationFormClose_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AthorizationFormClose_btn.Click
        Try
            Mainscreen.Enabled = True
            Me.Close()


        Catch ex As Exception
        End Try
    End Sub

    Private Sub CoptRegistrationCode_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CoptRegistrationCode_btn.Click
        Try
            Try
                ' Mid with start 1 and length 4 keeps the first four characters, so "ABCDEFG"
                ' becomes "ABCD"; shorter text is copied whole.
                Generator_ChallengeCode1_tbox.Text = Mid(ChallengeCode1_tbox.Text, 1, 4)
                Generator_ChallengeCode2_tbox.Text = Mid(ChallengeCode2_tbox.Text, 1, 4)
                Generator_ChallengeCode3_tbox.Text = Mid(ChallengeCode3_tbox.Text, 1, 4)
                Generator_ChallengeCode4_tbox.Text = Mid(ChallengeCode4_tbox.Text, 1, 4)
            Catch ex As Exception
            End Try
            Clipboard.Clear()
            wavelevel.Sleep(100)
            ' The clipboard gets the full text of each challenge box, joined by dashes, for
            ' example "AAAA-BBBB-CCCC-DDDD", unlike the four-character copies above.
            Clipboard.SetText(ChallengeCode1_tbox.Text & "-" & ChallengeCode2_tbox.Text & "-" & ChallengeCode3_tbox.Text & "-" & ChallengeCode4_tbox.Text)
        Catch ex As Exception
            ErrorHandler("RCOP1")
        End Try
    End Sub

    Private Sub SubmitRegistration_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubmitRegistration_btn.Click
        Try
            Dim x, y, z As String

            ' The four response boxes are joined with no separators, so boxes "AB", "CD", "EF",
            ' "GH" are compared as "ABCDEFGH". Input is rejected if the joined text is empty or
            ' equals neither expected string.
            If ReponseCode1_tbox.Text & ReponseCode2_tbox.Text & ReponseCode3_tbox.Text & ReponseCode4_tbox.Text = "" Or (ReponseCode1_tbox.Text & ReponseCode2_tbox.Text & ReponseCode3_tbox.Text & ReponseCode4_tbox.Text <> CorrectResponseStringLight And ReponseCode1_tbox.Text & ReponseCode2_tbox.Text & ReponseCode3_tbox.Text & ReponseCode4_tbox.Text <> CorrectResponseStringPro) Then
                FormResponse = -9999
                x = "Registration"
                y = ""
                z = "Incorrect Registration Response Code!"
                OpenMessageBox(x, y, z, 0, 1)
                ' The loop body ends with Exit Sub, so the method returns after one Update and
                ' Sleep without waiting for FormResponse to reach 1.
                While FormResponse <> 1
                    Me.Update()
                    Sleep(1)
                    Exit Sub
                End While

            End If

            ' The non-empty guard stops an unset expected string from matching; empty input has
            ' already been rejected by the test above.
            If CorrectResponseStringLight <> "" AndAlso ReponseCode1_tbox.Text & ReponseCode2_tbox.Text & ReponseCode3_tbox.Text & ReponseCode4_tbox.Text = CorrectResponseStringLight Then
                ' FormResponse is reset first so a 1 left from an earlier prompt cannot end the
                ' wait loop at once.
                FormResponse = -9999
                z = "Registration"
                y = ""
                x = "Correct Response Code (Studio). Please restart ZenleRia."
                OpenMessageBox(z, y, x, 0, 1)
                ' This loop blocks until something else sets FormResponse to 1, repainting the
                ' form on each pass.
                While FormResponse <> 1
                    Me.Update()
                    Sleep(1)
                End While


                RegistrationStatus_label.Text = "Registration Status: Studio Edition Registered"
                sIsRegistered = 1
                My.Settings.sResponseString = CorrectResponseStringLight
                My.Settings.Save()

                ' Settings are saved before the XML file is written, so a failure inside
                ' RegisterIt still leaves the code stored in My.Settings.
                RegisterIt(CorrectResponseStringLight)
            End If
            ' The Studio branch has no Exit Sub, so this check always runs as well. If both
            ' expected strings were equal, both branches would run and sIsRegistered would end at
            ' 2.
            If CorrectResponseStringPro <> "" AndAlso ReponseCode1_tbox.Text & ReponseCode2_tbox.Text & ReponseCode3_tbox.Text & ReponseCode4_tbox.Text = CorrectResponseStringPro Then
                FormResponse = -9999
                z = "Registration"
                y = ""
                x = "Correct Response Code (Studio Pro). Please restart ZenleRia."
                OpenMessageBox(z, y, x, 0, 1)
                While FormResponse <> 1
                    Me.Update()
                    Sleep(1)
                End While


                RegistrationStatus_label.Text = "Registration Status: Studio Pro Edition Registered"
                sIsRegistered = 2
                My.Settings.sResponseString = CorrectResponseStringPro
                My.Settings.Save()

                RegisterIt(CorrectResponseStringPro)
                Exit Sub
            End If

        Catch ex As Exception
            ErrorHandler("RSUB1")
        End Try
    End Sub


    Private Sub PasteResponse_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteResponse_btn.Click
        Try

            PasteResponse()
        Catch ex As Exception
            ErrorHandler("RPAS1")
        End Try
    End Sub


    Private Sub Generator_Close_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Generator_Close_btn.Click
        Try
            Me.Close()


        Catch ex As Exception
        End Try
    End Sub

    Private Sub Response_Registration_Paste_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Response_Registration_Paste_btn.Click
        Try
            Response_Registration_Paste()
        Catch ex As Exception
        End Try
    End Sub

    'Authorization Form
    Private Sub Generator_SubmitAuthorizationCode_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Generator_SubmitAuthorizationCode_btn.Click
        Try
            ' Both LoadResponse and Generator_SubmitAuthorization run only after an exact,
            ' non-empty match, in that order. Each has its own swallowed Try, so the second runs
            ' even if the first fails.
            If AuthorizationCode <> "" AndAlso Generator_AthorizationCodeBox_tbox.Text = AuthorizationCode Then
                Try
                    LoadResponse()
                Catch ex As Exception

                End Try

                Try
                   Generator_SubmitAuthorization()
                Catch ex As Exception

                End Try
            Else
                FormResponse = -9999
                Dim x, y, z As String
                x = "Registration"
                y = ""
                z = "Invalid Authorization code."
                OpenMessageBox(x, y, z, 0, 1)
                ' As in the submit handler, Exit Sub ends the method on the first pass of this
                ' loop.
                While FormResponse <> 1
                    Me.Update()
                    Sleep(1)
                    Exit Sub
                End While
            End If
        Catch ex As Exception
            ErrorHandler("RAUT1")
        End Try

    End Sub
    Private Sub StudioProGenerator_CopyCode_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StudioProGenerator_CopyCode_btn.Click
        Try
            ' This joins the four Studio Pro generator boxes with dashes, in the same format as
            ' the challenge copy.
            Clipboard.SetText(StudioProGenerator_ReponseCode1_tbox.Text & "-" & StudioProGenerator_ReponseCode2_tbox.Text & "-" & StudioProGenerator_ReponseCode3_tbox.Text & "-" & StudioProGenerator_ReponseCode4_tbox.Text)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Generator_CopyCode_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Generator_CopyCode_btn.Click
        Try
            Clipboard.SetText(Generator_ReponseCode1_tbox.Text & "-" & Generator_ReponseCode2_tbox.Text & "-" & Generator_ReponseCode3_tbox.Text & "-" & Generator_ReponseCode4_tbox.Text)
        Catch ex As Exception

        End Try
    End Sub


    Public Sub RegistrationWebpage_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegistrationWebpage_btn.Click
        Try
            RegistrationUri = "http://www.registration.example/register.htm"
            ' Process.Start is given the URL string, and any failure to launch it is ignored.
            StartRegistrationBrowser(RegistrationUri.ToString)
        Catch ex As Exception

        End Try

    End Sub


    Sub StartRegistrationBrowser(ByRef URL As String)
        Try
            System.Diagnostics.Process.Start(URL)
        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' RegisterIt replaces registration.xml under AppPathy with a five-line file whose ResponseCode
    ''' element holds the given code as written, without escaping. Each step has its own error code,
    ''' so a failed write is reported and FileClose is still attempted.
    ''' </summary>
    Sub RegisterIt(ByVal ProorLightCode As String)
        Try
            ' File.Delete raises no error when the file is absent, so SSL01 appears only for
            ' errors such as access or path problems.
            IO.File.Delete(AppPathy & "registration.xml")
        Catch ex As Exception
            ErrorHandler("SSL01")
        End Try
        Try
            Try
                ' Output mode creates or truncates the file. File number 7 is used for every later
                ' PrintLine and for the FileClose call.
                FileOpen(7, AppPathy & "registration.xml", OpenMode.Output)
            Catch ex As Exception
                ErrorHandler("SSL02")
            End Try
            Try
                PrintLine(7, "<Registration>")
                PrintLine(7, "<Settings>")
            Catch ex As Exception
                ErrorHandler("SSL04")
            End Try

            Try
                ' For example, code "ABCD1234" is written as
                ' "<ResponseCode>ABCD1234</ResponseCode>".
                PrintLine(7, "<ResponseCode>" & ProorLightCode & "</ResponseCode>")
            Catch ex As Exception
                ErrorHandler("SSL06")
            End Try
            Try
                PrintLine(7, "</Settings>")
                PrintLine(7, "</Registration>")
            Catch ex As Exception
                ErrorHandler("SSL58")
            End Try

            Try
                FileClose(7)
            Catch ex As Exception
                ErrorHandler("SSL60")
            End Try
            Me.Update()
        Catch ex As Exception
            ErrorHandler("SRG02")
        End Try

    End Sub

    Private Sub HardwareStatusCopy_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HardwareStatusCopy_btn.Click
        Try
            ' This copies the hardware status text that was loaded from HardwareRegistrationStatus
            ' when the form opened.
            Clipboard.SetText(HardwareStatus_tbox.Text)
        Catch ex As Exception
        End Try
    End Sub
End Class
