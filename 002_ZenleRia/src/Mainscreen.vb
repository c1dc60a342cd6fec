' Declares the main form's controls, a graphics surface, a custom key-press event and assorted
' state fields; no methods appear here, so these lines fix only names, types and access levels.
Imports TAPIEx.SpectrumViewNet
Imports TAPIEx.WaveExNet
Imports gTrackBar
Imports VU_MeterLibrary
Imports System.Management
Imports System.Runtime.InteropServices
Imports System.DirectoryServices
Imports System.IO
Imports System.Threading
Imports microsoft.VisualBasic.ControlChars
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Security.Permissions

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Mainscreen
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Public without WithEvents, so Handles clauses cannot bind to this tooltip's events.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents CreatePodcastFlashToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateLocalPodcast_btn As System.Windows.Forms.Button
    Friend WithEvents AutoCaption_cbox As System.Windows.Forms.CheckBox
    Friend WithEvents PowerPointDropBox As System.Windows.Forms.Panel
    Friend WithEvents PowerPointDropBox_label As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ExternalPanic_btn As System.Windows.Forms.Button
    Friend WithEvents html5_btn As System.Windows.Forms.Button
    Friend WithEvents ViewInHTML5PlayerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Private gfx As Graphics
    ''' <summary>
    ''' WithEvents lets methods use Handles clauses on this control's events; it is Nothing until
    ''' assigned.
    ''' </summary>
    Friend WithEvents WaveExCtrl1 As WaveExControl

    'declares events
    Public Event KeyPr As KeyPressEventHandler

    ''' <summary>
    ''' Dim at class level makes these fields Private.
    ''' </summary>
    Dim sPubTemplate As String
    Dim i As Short
    Dim lFileCount As Integer
    Dim lPercent As Integer
    Dim createdir As String
    ''' <summary>
    ''' Typed as Object, so any value fits and member calls need late binding.
    ''' </summary>
    Dim Trans As Object
    Dim PresenterNameStringTemp As Object
    Dim EncoderisStopped As Object
    Dim r As Single
    Public ShowVideoWindow As Short

    ''' <summary>
    ''' One statement declares two Public String fields.
    ''' </summary>
    Public StopTimeString, MyTime As String
    Public AddTime As String
    Public LoadPrx As String
    Public PowerPointAppLaunchThread As Threading.Thread

    Friend WithEvents Autocapture As System.Windows.Forms.RadioButton
    Friend WithEvents ManualCapture As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread.
    ''' </summary>
    Friend WithEvents AutoCaptureTimer As System.Windows.Forms.Timer
End Class
