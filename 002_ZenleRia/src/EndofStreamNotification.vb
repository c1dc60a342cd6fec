Imports Microsoft.VisualBasic.Compatibility

''' <summary>
''' Stays above other windows. The Yes/No choices stay on the public radio buttons; this class never
''' reads them.
''' </summary>
Public Class EndofStreamNotification
    Private Declare Function SetWindowPos Lib "USER32" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
    Private Declare Function ReleaseCapture Lib "USER32" () As Integer
    Private Declare Function SendMessage Lib "USER32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Integer) As Integer

    ''' <summary>
    ''' The SWP values are bit flags, so SWP_NOMOVE Or SWP_NOSIZE gives 3, which makes SetWindowPos
    ''' change only the z-order, for example to HWND_TOPMOST (-1) or back with HWND_NOTOPMOST (-2).
    ''' </summary>
    Private Const SWP_NOMOVE As Short = 2
    Private Const SWP_NOSIZE As Short = 1
    Private Const HWND_TOPMOST As Short = -1
    Private Const HWND_NOTOPMOST As Short = -2

    ''' <summary>
    ''' Sending WM_NCLBUTTONDOWN with HTCAPTION after ReleaseCapture makes Windows treat a mouse
    ''' press as a press on the title bar, which starts a window drag.
    ''' </summary>
    Private Const HTCAPTION As Short = 2
    Private Const WM_NCLBUTTONDOWN As Short = &HA1S


    ''' <summary>
    ''' TopMost is set before centering, so the dialog is already above other windows when it
    ''' appears. Each step sits in its own Try, so a failure there does not stop the rest of Load,
    ''' and the error is dropped without any message.
    ''' </summary>
    Private Sub EndofStreamNotification_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Me.TopMost = True
        Catch ex As Exception

        End Try
        Me.CenterToParent()

        Try
            ' Forcing Normal makes the dialog show at its ordinary size rather than minimized or
            ' maximized.
            Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KeepLocalCopy_txt.Click

    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Each click writes the same value, so pressing OK twice has the same effect as pressing it
    ''' once.
    ''' </summary>
    Private Sub MessageOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MessageOK.Click
        ' This handler does not close the form or look at the radio buttons.
        wavelevel.FormResponse = 1 'recording stop response
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KeepNoRadio.CheckedChanged

    End Sub

    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub GroupBox2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadGRP.Enter

    End Sub

    ''' <summary>
    ''' The Keep and Upload radio handlers are wired but empty, so changing a choice has no side
    ''' effect until some other code reads the buttons' Checked state.
    ''' </summary>
    Private Sub KeepYesRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KeepYesRadio.CheckedChanged

    End Sub

    Private Sub UploadYesRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadYesRadio.CheckedChanged

    End Sub

    Private Sub UploadNoRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadNoRadio.CheckedChanged


    End Sub



    Private Sub UploadtoServer_txt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadtoServer_txt.Click

    End Sub

    Private Sub Label1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Message_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Message.Click

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The designer leaves Timer1 disabled. Once it is enabled, this puts the dialog back at
        ' the top every 1000 ms, without moving or resizing it.
        Me.TopMost = True
    End Sub

    ''' <summary>
    ''' Like the other empty handlers, a click on the picture changes no state.
    ''' </summary>
    Private Sub Picture1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Picture1.Click

    End Sub
End Class
