' Provides a dialog that stays above other windows, centered on its parent, whose OK and Cancel
' buttons store the user's choice in FormResponse before calling CloseAddMarkerBox, so the value
' is set before the box closes.
Option Strict Off
Option Explicit On

Public Class AddMarker_Form

    Private Declare Function SetWindowPos Lib "USER32" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
    Private Declare Function ReleaseCapture Lib "USER32" () As Integer
    Private Declare Function SendMessage Lib "USER32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Integer) As Integer

    Const SWP_NOMOVE As Short = 2
    Const SWP_NOSIZE As Short = 1
    Const HWND_TOPMOST As Short = -1
    Const HWND_NOTOPMOST As Short = -2
    Const HTCAPTION As Short = 2
    Const WM_NCLBUTTONDOWN As Short = &HA1S

    Private Sub AddMarker_Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim lReturn As Integer

        'ALWAYS DISPLAY ON TOP OF OTHER WINDOWS
        TopMost = True
        ' This runs during Load, so the box is placed over the middle of its parent before it is
        ' first shown.
        Me.CenterToParent()
    End Sub

    Private Sub MarkerCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MarkerCancel.Click
        ' The value 0 records a cancelled choice.
        FormResponse = 0
        CloseAddMarkerBox()
    End Sub

    Private Sub MarkerOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MarkerOK.Click
        ' The value 1 records an accepted choice.
        FormResponse = 1
        CloseAddMarkerBox()
    End Sub
End Class
