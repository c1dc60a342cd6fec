' Shows a yes/no prompt that stays above other windows and reports the answer through wavelevel.
' Each answer button stores 1 for yes or 0 for no in wavelevel.FormResponse and then asks
' wavelevel to close the dialog, so the answer is already set when the close call runs. A timer
' sets TopMost again on each tick while the form is open.
Option Strict Off
Option Explicit On
Partial Friend Class CustomMessageYesNo
	Inherits System.Windows.Forms.Form

    Const SWP_NOMOVE As Short = &H2s
    Const SWP_NOSIZE As Short = &H1s
    Const HWND_TOPMOST As Short = -1
    Const HWND_NOTOPMOST As Short = -2
    Private Const HTCAPTION As Short = &H2s
    Private Const WM_NCLBUTTONDOWN As Short = &HA1s

	Private Declare Function SetWindowPos Lib "USER32" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
	Private Declare Function ReleaseCapture Lib "USER32" () As Integer
    Private Declare Function SendMessage Lib "USER32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Integer) As Integer

    Private Sub CustomMessageYesNo_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        TopMost = True
        Me.CenterToParent()
        ' Any exception from restoring the window state is discarded, so loading still finishes
        ' with the form centred on its parent and topmost.
        Try
            Me.WindowState = FormWindowState.Normal
        Catch ex As Exception
        End Try
    End Sub

    Private Sub MessageCancel_Click()
        wavelevel.FormResponse = 0
        wavelevel.CloseMessageBox()
    End Sub

    Private Sub MessageOk_Click()
        wavelevel.FormResponse = 1
        wavelevel.CloseMessageBox()
    End Sub

    ''' <summary>
    ''' No and Yes differ only in the value stored, 0 or 1, and both close through
    ''' CloseMessageBoxYesNo rather than CloseMessageBox.
    ''' </summary>
    Private Sub MessageNo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MessageNo.Click
        wavelevel.FormResponse = 0
        wavelevel.CloseMessageBoxYesNo()
    End Sub

    Private Sub MessageYes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MessageYes.Click
        wavelevel.FormResponse = 1
        wavelevel.CloseMessageBoxYesNo()
    End Sub

    ''' <summary>
    ''' TopMost is set again on each tick, keeping the form flagged topmost for as long as the timer
    ''' runs.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        TopMost = True
    End Sub

	Private Sub Message_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Message.Click

	End Sub
End Class
