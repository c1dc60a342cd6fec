' Button handlers for the main form: start streaming, widen a narrow form and switch to the user
' entry tab, show video pin properties, and reset the encoder flag when a profile is chosen.
' Failures in the profile, tab and video steps go to ErrorHandler with a short code instead of
' being raised.
Imports System.IO
Imports System.Management
Imports System.ServiceModel

Partial Public Class Mainscreen
    Inherits System.Windows.Forms.Form


    Private Sub StartStreaingmNow_Click()
        'Start streaming
        Stream()

    End Sub

    Sub NewProfileSelected()

        Try
            wavelevel.HasRunEncoder = 0

            GC.Collect()
        Catch ex As Exception
            ErrorHandler("PRO2")
            ' Repaints the status box straight after the error is reported.
            StatusCode_tb.Refresh()
        End Try


    End Sub
    Private Sub Profiles_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Profiles.Click
        'Check if form is packed in
        Try
            ' A form under 1000 pixels wide is expanded first; if expanding fails, the tab switch
            ' still runs.
            If Me.Width < 1000 Then

                ExpandOut()

            End If
        Catch ex As Exception
            ErrorHandler("EXOT1")
        End Try

        'select user Entry Tab
        Try
            Mainscreen_tabcontrol.SelectTab("UserEntryTab")
        Catch ex As Exception
            ErrorHandler("PC1A")
            StatusCode_tb.Refresh()
        End Try


    End Sub
    Private Sub ShowVideo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ShowVideo.Click
        Try
            'stops the system from wiping out the screen
            Me.TopMost = False

            DisplayVideoPinProperties()
        Catch ex As Exception
            ErrorHandler("VED1")
        End Try
    End Sub

End Class
