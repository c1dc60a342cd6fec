Module errorhandling
    ''' <summary>
    ''' Never throws; every step swallows its own exceptions.
    ''' </summary>
    Public Sub ErrorHandler(ByVal ErrorCode As String)
        Try
            My.Forms.Mainscreen.StatusCode_tb.Text = ErrorCode
            My.Forms.Mainscreen.StatusCodeRight_label.Text = ErrorCode
        Catch ex As Exception
            'Ignore if ini m not working
        End Try
        ' Each step has its own Try so a failure in one still lets the next run.
        Try
            'for the error log (step2.5*)
            wavelevel.ErrorLogArray(wavelevel.ErrorLogIncrementer) = ErrorCode
            ' Counted only after the store succeeds; once the index passes the array's end,
            ' each store throws and the count stays put, so later codes are not logged.
            wavelevel.ErrorLogIncrementer = wavelevel.ErrorLogIncrementer + 1
        Catch ex As Exception
            'ignore any error here
        End Try
        Try
            'show trace/debug messages if this setting is checked & after load process is complete
            If settingsmanagement.STraceDebug = 1 And wavelevel.AppLoadProcessComplete = True Then
                ' MsgBox is modal, so the caller waits until it is closed.
                MsgBox("Trace Debug " & ErrorCode)
            End If
        Catch ex As Exception
            'ignore any error here
        End Try
    End Sub
    Public Sub RunCodeStats(ByVal RunCodeStat As String)
        Try
            My.Forms.Mainscreen.RunCodeStatus_txt.Text = RunCodeStat
            My.Forms.Mainscreen.RunCodeStatusRight_label.Text = RunCodeStat
        Catch ex As Exception
            'Ignore if ini m not working
        End Try
        Try
            'show trace/debug messages if this setting is checked & after load process is complete
            If settingsmanagement.STraceRuntime = 1 And wavelevel.AppLoadProcessComplete = True Then
                MsgBox("Trace Runcode " & RunCodeStat)
            End If
        Catch ex As Exception
            'ignore any error here
        End Try
    End Sub
End Module
