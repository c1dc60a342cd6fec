Imports WMPLib
Imports AxWMPLib
Imports Microsoft.Expression.Encoder.Devices
Imports Microsoft.Expression.Encoder.Live
Imports Microsoft.Expression.Encoder.Profiles
Imports Microsoft.Expression.Encoder
Imports System.Management
Imports System.Threading
Imports System.IO
Imports System.Security
Imports System.ServiceModel
Imports Microsoft.Win32
Imports System.DirectoryServices
Imports System.Net.Mail
Imports System.Windows
Imports System.Windows.Forms
Imports System.Windows.Application
Imports System.Threading.Thread

Partial Class Mainscreen
    Inherits System.Windows.Forms.Form

    Friend WithEvents PreviewLastLive_btn As System.Windows.Forms.Button
    Public WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents PresentationStarts_btn As System.Windows.Forms.Button
    Friend WithEvents TechnicalDifficulties_btn As System.Windows.Forms.Button
    Public WithEvents ImageBack_btn As System.Windows.Forms.Button
    Public WithEvents ImageFwd_btn As System.Windows.Forms.Button
    Friend WithEvents PreviewHome_btn As System.Windows.Forms.Button
    Friend WithEvents UploadFileSystemWatcher As System.IO.FileSystemWatcher
    Friend WithEvents ExternalAutomaticCapture_cbox As System.Windows.Forms.CheckBox
    Public WithEvents pic As System.Windows.Forms.PictureBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Public WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Public WithEvents Button1 As System.Windows.Forms.Button
    Public WithEvents Button2 As System.Windows.Forms.Button
    Public WithEvents Button3 As System.Windows.Forms.Button
    Public WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Public WithEvents TextBox1 As System.Windows.Forms.TextBox
    Public WithEvents TextBox2 As System.Windows.Forms.TextBox
    Public WithEvents TextBox3 As System.Windows.Forms.TextBox
    Public WithEvents TextBox4 As System.Windows.Forms.TextBox
    Public WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents sDeviceTab As System.Windows.Forms.TabPage
    Friend WithEvents DevicesPanel As System.Windows.Forms.Panel
    Friend WithEvents VerfiySCaudiomixer_btn As System.Windows.Forms.Button
    Public WithEvents cboAudioSource1 As System.Windows.Forms.ComboBox
    Public WithEvents cboExternalCaptureDevices As System.Windows.Forms.ComboBox
    Public WithEvents cboAudioInputPins As System.Windows.Forms.ComboBox
    Public WithEvents RefreshDev As System.Windows.Forms.Button
    Friend WithEvents ExternalCaptureTab As System.Windows.Forms.TabPage
    Private WithEvents Mainscreen_tabcontrol As System.Windows.Forms.TabControl
    Friend WithEvents PreviewTab As System.Windows.Forms.TabPage
    Public WithEvents EmailAddress_tbox As System.Windows.Forms.TextBox
    Public WithEvents Register_btn As System.Windows.Forms.Button
    Public WithEvents ExternalTimer_timer As System.Windows.Forms.Timer
    Public WithEvents ExportPowerPointFolderDialog As System.Windows.Forms.FolderBrowserDialog
    Public WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Public WithEvents StreamingStatus As System.Windows.Forms.Label
    Friend WithEvents PowerPoint_tab_btn As System.Windows.Forms.Button
    Friend WithEvents Images_tab_btn As System.Windows.Forms.Button
    Friend WithEvents WebBrowser_tab_btn As System.Windows.Forms.Button
    Friend WithEvents External_Tab_Btn As System.Windows.Forms.Button
    Friend WithEvents Captioner_tab_btn As System.Windows.Forms.Button
    Friend WithEvents Chat_tab_btn As System.Windows.Forms.Button
    Friend WithEvents ViewUpload_tab_btn As System.Windows.Forms.Button
    Friend WithEvents Profile_tab_btn As System.Windows.Forms.Button
    Public WithEvents PowerPoint_FileOpenGroupbox As System.Windows.Forms.GroupBox
    Friend WithEvents PowerPnt_myDocs_btn As System.Windows.Forms.Button
    Friend WithEvents PowerPnt_Desktop_btn As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Profiles_saveDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ProfileOpenDialog As System.Windows.Forms.OpenFileDialog
    Public WithEvents OpenUserProfile_btn As System.Windows.Forms.Button
    Public WithEvents SaveProfile_btn As System.Windows.Forms.Button
    Friend WithEvents DirectoryEntry1 As System.DirectoryServices.DirectoryEntry
    Protected WithEvents PowerPoint_Drive1 As Microsoft.VisualBasic.Compatibility.VB6.DriveListBox
    Friend WithEvents RefreshPPTFileBrowser_btn As System.Windows.Forms.Button
    Friend WithEvents RegistrationTimer As System.Windows.Forms.Timer
    Public WithEvents OpenLastCaptureFolder_btn As System.Windows.Forms.Button
End Class
