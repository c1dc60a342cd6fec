' Declares part of the main form: five event-bound buttons, a sound player and the current
' application domain, a constructor that builds the controls, and disposal of the component
' container.
Imports Microsoft.Win32
Imports System.Management
Imports System.Security.Permissions
Imports System
Imports System.String


Partial Public Class Mainscreen
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public WithEvents ScreenCapture_btn As System.Windows.Forms.Button
    Public WithEvents ShowVideo As System.Windows.Forms.Button
    Public WithEvents ExitButton As System.Windows.Forms.Button
    Public WithEvents Profiles As System.Windows.Forms.Button
    Public WithEvents StartStreaming As System.Windows.Forms.Button

    ''' <summary>
    ''' Captured once, when the form instance is created.
    ''' </summary>
    Public currentDomain As AppDomain = AppDomain.CurrentDomain
    Public Sound As New System.Media.SoundPlayer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' The container is released only on an explicit Dispose, not from finalization, and only
        ' if it exists.
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal runs in both cases.
        MyBase.Dispose(Disposing)
    End Sub

End Class
