Imports Microsoft.VisualBasic
Imports System
Imports Microsoft.Win32
Imports WMPLib
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.Compatibility
Partial Public Class Mainscreen
    Inherits System.Windows.Forms.Form

    Friend WithEvents Browser_Home_btn As System.Windows.Forms.Button
    Friend WithEvents Browser_Forward_btn As System.Windows.Forms.Button
    Friend WithEvents Browser_SendImage_btn As System.Windows.Forms.Button
    Friend WithEvents Browser_Back_btn As System.Windows.Forms.Button
    Friend WithEvents UrlLabel As System.Windows.Forms.Label
    Public WithEvents Browser_URLBox As System.Windows.Forms.TextBox
    Friend WithEvents BrowserPicBox As System.Windows.Forms.PictureBox
    Friend WithEvents CaptionerTab As System.Windows.Forms.TabPage

    Public WithEvents CaptionPaste_btn As System.Windows.Forms.Button
    Public WithEvents CaptionerTextBox As System.Windows.Forms.TextBox
    Public WithEvents SendCaption As System.Windows.Forms.Button
    Public WithEvents ClearCaption As System.Windows.Forms.Button
    Friend WithEvents UserEntryTab As System.Windows.Forms.TabPage
    Friend WithEvents UserEntryPanel As System.Windows.Forms.Panel
    Public WithEvents Configuration As System.Windows.Forms.Button
    Public WithEvents PresenterName_tbox As System.Windows.Forms.TextBox
    Public WithEvents WebcastTitle_tbox As System.Windows.Forms.TextBox
    Public WithEvents UserName_tbox As System.Windows.Forms.TextBox
    Public WithEvents SaveSettings_btn As System.Windows.Forms.Button
    Friend WithEvents Config_btn As System.Windows.Forms.Button
    Friend WithEvents btnsnapshot As System.Windows.Forms.Button
    Friend WithEvents PreviewLocal As System.Windows.Forms.Button
    Friend WithEvents PreviewLive As System.Windows.Forms.Button
    Friend WithEvents TopCorner_btn As System.Windows.Forms.Button
    Public WithEvents ImageList1 As System.Windows.Forms.ImageList

    Public WithEvents PPTAutocapture As System.Windows.Forms.CheckBox
    Public WithEvents AutoMaticImageSlideCapture As System.Windows.Forms.CheckBox

    Friend WithEvents pcbFrame As System.Windows.Forms.PictureBox
    Public WithEvents CapExternal_btn As System.Windows.Forms.Button
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents sUserInfoMainTab As System.Windows.Forms.TabControl
    Friend WithEvents sUserInfoTab As System.Windows.Forms.TabPage
    Public WithEvents WebcastFolder_tbox As System.Windows.Forms.TextBox
    Friend WithEvents DesktopFolder As System.Windows.Forms.Button
    Friend WithEvents MyDocuments_btn As System.Windows.Forms.Button
    Friend WithEvents LiveWebcastNo_rb As System.Windows.Forms.RadioButton
    Friend WithEvents LiveWebcastYes_rb As System.Windows.Forms.RadioButton
    Friend WithEvents CloseExternalDevice_btn As System.Windows.Forms.Button
    Friend WithEvents adaptercombo As System.Windows.Forms.ComboBox
    Public WithEvents TargetAudienceDropList As System.Windows.Forms.ComboBox
    Friend WithEvents URL_btn As System.Windows.Forms.Button
    Public WithEvents TransportIdentifier As System.Windows.Forms.Label
    Public WithEvents UploadWebcastManual_btn As System.Windows.Forms.Button
    Friend WithEvents UploadProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents SpectrumViewCtrl1 As TAPIEx.SpectrumViewNet.SpectrumViewCtrl
    Friend WithEvents SpectrumViewCtrl2 As TAPIEx.SpectrumViewNet.SpectrumViewCtrl
    Public WithEvents PreviewDriveListBox1 As Microsoft.VisualBasic.Compatibility.VB6.DriveListBox
    Public WithEvents PreviewDirListBox1 As Microsoft.VisualBasic.Compatibility.VB6.DirListBox
    Friend WithEvents PreviewPictureBox As System.Windows.Forms.PictureBox
    Public WithEvents PreviewLabel As System.Windows.Forms.Label
    Friend WithEvents PlayLocal As System.Windows.Forms.Button
    Public WithEvents networkstatus_btn As System.Windows.Forms.Button
    Public WithEvents ManualUploadFilename_txt As System.Windows.Forms.Label
End Class
