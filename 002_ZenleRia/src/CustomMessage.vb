''' <summary>
''' Always-on-top notification box. OK reports 1 and Cancel reports 0 through FormResponse, which
''' waiting callers poll.
''' </summary>
Friend Class CustomMessage
    Inherits System.Windows.Forms.Form
    Private Declare Function SetWindowPos Lib "USER32" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
    Private Const SWP_NOMOVE As Short = &H2s
    Private Const SWP_NOSIZE As Short = &H1s
    Private Const HWND_TOPMOST As Short = -1
    Private Const HWND_NOTOPMOST As Short = -2
    Private Declare Function ReleaseCapture Lib "USER32" () As Integer
    Private Declare Function SendMessage Lib "USER32" Alias "SendMessageA"(ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Integer) As Integer
    Private Const HTCAPTION As Short = 2
    Private Const WM_NCLBUTTONDOWN As Short = &HA1s

    ''' <summary>
    ''' Sets TopMost before CenterToParent so the box is above other windows when it is placed over
    ''' its owner. Any exception from restoring WindowState to Normal is caught and ignored, so
    ''' loading always finishes.
    ''' </summary>
    Private Sub CustomMessage_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        TopMost = True
        CenterToParent()
        Try
            WindowState = FormWindowState.Normal
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' FormResponse is set to 0 before CloseMessageBox runs, so the Cancel result is already stored
    ''' by the time the box closes.
    ''' </summary>
    Private Sub MessageCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MessageCancel.Click
        FormResponse = 0
        CloseMessageBox()

    End Sub

    ''' <summary>
    ''' FormResponse is set to 1 before CloseMessageBox runs, so a caller polling FormResponse sees
    ''' the OK result no later than the closing of the box.
    ''' </summary>
    Private Sub MessageOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MessageOK.Click

        FormResponse = 1
        CloseMessageBox()

    End Sub


    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick

        ' Topmost is reapplied on each 1000 ms tick, so the box stays above windows that later
        ' make themselves topmost.
        TopMost = True
    End Sub

    Private Sub MessageOK_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MessageOK.Click

    End Sub
End Class
