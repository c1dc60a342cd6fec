<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ZenleRiaConfig
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents StreamFolder As System.Windows.Forms.TextBox
    Public WithEvents DropDownListUpdate As System.Windows.Forms.Timer
    Friend WithEvents OpenConfiguration As System.Windows.Forms.OpenFileDialog
    Friend WithEvents BackupConfiguration As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Ftp As EnterpriseDT.Net.Ftp.FTPConnection
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents User As System.Windows.Forms.TabPage
    Friend WithEvents DeviceSettings As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ServerSettings As System.Windows.Forms.TabPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents StreamFolderDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents PullBroadcastAdapter As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Xarchiver As System.Windows.Forms.TabPage
    Friend WithEvents EmailWebcastLink_checkbox As System.Windows.Forms.CheckBox
    Friend WithEvents EmailWebcastURL_label As System.Windows.Forms.Label
    Friend WithEvents PublishingSecurity As System.Windows.Forms.TabPage
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents DisableAudioPreviewingYesNo As System.Windows.Forms.CheckBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents FTPAccount As System.Windows.Forms.TabPage
    Friend WithEvents FTPPassword_label As System.Windows.Forms.Label
    Friend WithEvents FTPUserName_label As System.Windows.Forms.Label
    Friend WithEvents PreloadPowerPoint_label As System.Windows.Forms.Label
    Friend WithEvents XarchiverPassword_lbl As System.Windows.Forms.Label
    Friend WithEvents LockDeviceDetection_cbox As System.Windows.Forms.CheckBox
    Friend WithEvents LockDeviceDetection_txt As System.Windows.Forms.Label
    Friend WithEvents UseZenleRiaWebService_label As System.Windows.Forms.Label
    Friend WithEvents UseWebService_checkbox As System.Windows.Forms.CheckBox
    Friend WithEvents WebServiceAddress_txt As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Deinterlace_lbl As System.Windows.Forms.Label
    Friend WithEvents deinterlace_cbox As System.Windows.Forms.CheckBox
    Friend WithEvents Local As System.Windows.Forms.TabPage
    Friend WithEvents UseLocalSMPT_cbox As System.Windows.Forms.CheckBox
    Friend WithEvents Use_Local_SMTP_txt As System.Windows.Forms.Label
    Friend WithEvents SMTP_Server_txt As System.Windows.Forms.Label
    Friend WithEvents RunAsServer_cbox As System.Windows.Forms.CheckBox
    Friend WithEvents Act_as_server_tbox As System.Windows.Forms.Label
    Friend WithEvents Local_Admin_Email_label As System.Windows.Forms.Label
    Friend WithEvents FTP_SubDirectory_Label As System.Windows.Forms.Label
    Friend WithEvents Use_Ftp_Subdirectory_lbl As System.Windows.Forms.Label
    Friend WithEvents UseFTPSubdirect_Cbox As System.Windows.Forms.CheckBox
    Friend WithEvents Chat_URL_label As System.Windows.Forms.Label
    Friend WithEvents Chat_Type_Label As System.Windows.Forms.Label
    Friend WithEvents SavePNGBitmaps_cbox As System.Windows.Forms.CheckBox
    Friend WithEvents SaveWebcastLog_cbox As System.Windows.Forms.CheckBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents ObtainWMSSecurity_btn As System.Windows.Forms.Button
    Friend WithEvents SMTPUsernam_label As System.Windows.Forms.Label
    Friend WithEvents SMTPPassword_label As System.Windows.Forms.Label
    Friend WithEvents WebPlayer As System.Windows.Forms.TabPage
    Friend WithEvents ByPassWVXUpload_cbox As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents SuppressSlideTiming_cbox As System.Windows.Forms.CheckBox
    Friend WithEvents BypassSlideTiming_label As System.Windows.Forms.Label
    Friend WithEvents CustomizedPlayerFiles_cbox As System.Windows.Forms.CheckBox
    Friend WithEvents UseCustomPlayerFiles As System.Windows.Forms.Label
    Friend WithEvents RetypePassword_ZenleRiaServer_label As System.Windows.Forms.Label
    Friend WithEvents RetypeWMSPassword_label As System.Windows.Forms.Label
    Friend WithEvents RetypePassword_FTP_label As System.Windows.Forms.Label
    Friend WithEvents RetypePassword_SMTP_Label As System.Windows.Forms.Label
    Friend WithEvents VerifySlideTransfers_cbox As System.Windows.Forms.CheckBox
    Friend WithEvents VerifySlideTransfers_label As System.Windows.Forms.Label
    Friend WithEvents UseCustomFiles_cbox As System.Windows.Forms.CheckBox
    Friend WithEvents UseCustomFiles_label As System.Windows.Forms.Label
    Friend WithEvents ProvideHeartBeat_cbox As System.Windows.Forms.CheckBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents CustomOverlayBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents TraceDebug_cbox As System.Windows.Forms.CheckBox
    Friend WithEvents TraceDebug_label As System.Windows.Forms.Label
    Friend WithEvents TraceRuntime_cbox As System.Windows.Forms.CheckBox
    Friend WithEvents TraceRuntime_Label As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents AutoActivateExternalSource_cbox As System.Windows.Forms.CheckBox
    Friend WithEvents AutoActivateExternalSource_label As System.Windows.Forms.Label
    Friend WithEvents GenerateMP3_cbox As System.Windows.Forms.CheckBox
    Friend WithEvents GenerateMP3_label As System.Windows.Forms.Label
    Friend WithEvents UseFTPDelivery_cbox As System.Windows.Forms.CheckBox
    Friend WithEvents UseFTP_label As System.Windows.Forms.Label
    Friend WithEvents AutoSlideVDESKTOP_cbox As System.Windows.Forms.CheckBox
    Friend WithEvents AutoSlideVDESKTOP_label As System.Windows.Forms.Label
    Friend WithEvents LiveSmoothStreamingPrefix_label As System.Windows.Forms.Label
    Friend WithEvents EnabledSilverightButtons_label As System.Windows.Forms.Label
    Friend WithEvents ExpressionProInstalled_cbox As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents EnableCustomStartSlide_cbox As System.Windows.Forms.CheckBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents UseCaptionURLinPlayers_cbox As System.Windows.Forms.CheckBox
    Friend WithEvents UseCaptionURLinPlayer_label As System.Windows.Forms.Label
    Friend WithEvents ExternalVideoWindow_cbox As System.Windows.Forms.CheckBox
    Friend WithEvents ExternalVideoWindow_label As System.Windows.Forms.Label
    Friend WithEvents smtpport_label As System.Windows.Forms.Label
    Friend WithEvents SMTP_useTLS_cbox As System.Windows.Forms.CheckBox
    Friend WithEvents UseTLS_label As System.Windows.Forms.Label
    Friend WithEvents EnableInputSwitching As System.Windows.Forms.CheckBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents UseExpressionMixer_cbox As System.Windows.Forms.CheckBox
    Friend WithEvents UseExpressionMixer_label As System.Windows.Forms.Label
    Friend WithEvents AudioInputLine_label As System.Windows.Forms.Label
    Friend WithEvents StretchVideo_cbox As System.Windows.Forms.CheckBox
    Friend WithEvents ResizeMode_label As System.Windows.Forms.Label
    Friend WithEvents WebcastFromShareFolder_label As System.Windows.Forms.Label
    Friend WithEvents multicast_cbox As System.Windows.Forms.CheckBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents TestWebService_btn As System.Windows.Forms.Button
    Friend WithEvents AutoCaptionOn_cbox As System.Windows.Forms.CheckBox
    Friend WithEvents ForceCaptioningOn_label As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents EncoderExclusive_label As System.Windows.Forms.Label
    Friend WithEvents EncoderExclusive_cbox As System.Windows.Forms.CheckBox

    Private Const HTCAPTION As Short = 2
    Private Const WM_NCLBUTTONDOWN As Short = &HA1S
    Private Declare Function ReleaseCapture Lib "USER32" Alias "ReleaseCapture" () As Integer
    Private Declare Function SendMessage Lib "USER32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Integer) As Integer
End Class
