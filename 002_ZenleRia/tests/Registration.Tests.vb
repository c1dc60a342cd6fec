''' <summary>S3: an unregistered copy stays unregistered; the Registration form refuses a wrong code.</summary>
Public Class RegistrationTests
    ''' <summary>
    ''' registration.xml is looked for in the application's own directory.
    ''' </summary>
    Private Shared Function RegistrationFile() As String
        Return Path.Combine(ZenleRia.My.MyProject.Application.Info.DirectoryPath, "registration.xml")
    End Function

    <Theory>
    <InlineData(Nothing)>
    <InlineData("")>
    <InlineData("ABCD1234EFGH5678")>
    Public Sub MissingEmptyOrWrongCodeLeavesTheCopyUnregistered(code As String)
        ' There are three cases: no file, an empty code and a wrong 16-character code. The stored
        ' setting gets the same value, with "" for the missing case.
        If code Is Nothing Then
            File.Delete(RegistrationFile())
        Else
            File.WriteAllText(RegistrationFile(), "<Registration><Settings><ResponseCode>" & code & "</ResponseCode></Settings></Registration>")
        End If
        Ui.Run(Sub()
                   ZenleRia.My.MySettings.Default.sResponseString = If(code, "")
                   ' Presetting sIsRegistered to 2 means that reading 0 afterwards proves
                   ' VerifyRegistrationStatus itself set the state.
                   ZenleRia.wavelevel.sIsRegistered = 2
                   ZenleRia.ChallengeResponse.VerifyRegistrationStatus()
               End Sub)
        Assert.Equal(0, CInt(ZenleRia.wavelevel.sIsRegistered))
    End Sub

    <Fact>
    Public Sub SubmitRefusesAWrongCodeAndLeavesTheFileWithoutIt()
        Dim m = StartupTests.Main()
        ' An empty ResponseCode is written first, so the file is known to hold no code before
        ' Submit.
        File.WriteAllText(RegistrationFile(), "<Registration><Settings><ResponseCode></ResponseCode></Settings></Registration>")
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   m.Register_btn.PerformClick()
                   Dim r = ZenleRia.My.MyProject.Forms.Registration
                   Assert.True(r.Visible)
                   ' The code is typed into four 4-character boxes. The check at the end shows
                   ' that no joined part of it was written into the file.
                   r.ReponseCode1_tbox.Text = "AAAA" : r.ReponseCode2_tbox.Text = "BBBB"
                   r.ReponseCode3_tbox.Text = "CCCC" : r.ReponseCode4_tbox.Text = "DDDD"
                   r.SubmitRegistration_btn.PerformClick()
               End Sub)
        ' One second is allowed for the refusal message to be recorded.
        Ui.Wait(1)
        Assert.Contains(Ui.Messages, Function(t) t.Contains("Incorrect Registration Response Code"))
        Assert.Equal(0, CInt(ZenleRia.wavelevel.sIsRegistered))
        Assert.DoesNotContain("AAAABBBB", File.ReadAllText(RegistrationFile()))
        Ui.Run(Sub() ZenleRia.My.MyProject.Forms.Registration.AthorizationFormClose_btn.PerformClick())
    End Sub
End Class
