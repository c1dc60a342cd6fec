Partial Class Mainscreen
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel_Preview = New System.Windows.Forms.Panel()
        Me.VideoDesktopShim_panel = New System.Windows.Forms.Panel()
        Me.VideoDesktopOverlay_picbox = New System.Windows.Forms.PictureBox()
        Me.SpectrumViewCtrl1 = New TAPIEx.SpectrumViewNet.SpectrumViewCtrl()
        Me.SpectrumViewCtrl2 = New TAPIEx.SpectrumViewNet.SpectrumViewCtrl()
        Me.VuMeter1 = New VU_MeterLibrary.VuMeter()
        Me.GTrackBar1 = New gTrackBar.gTrackBar()
        Me.ShowAudioMixer_btn = New System.Windows.Forms.Button()
        Me.StartStreaming = New System.Windows.Forms.Button()
        Me.StopStreaming = New System.Windows.Forms.Button()
        Me.ExitButton = New System.Windows.Forms.Button()
        Me.ScreenCapture_btn = New System.Windows.Forms.Button()
        Me.CapExternal_btn = New System.Windows.Forms.Button()
        Me.PowerPointMain_btn = New System.Windows.Forms.Button()
        Me.GrabThumbnail_btn = New System.Windows.Forms.Button()
        Me.Send_As_Start_slide_btn = New System.Windows.Forms.Button()
        Me.SendURL_btn = New System.Windows.Forms.Button()
        Me.PresentationStarts_btn = New System.Windows.Forms.Button()
        Me.EventStartingShortly_btn = New System.Windows.Forms.Button()
        Me.TechnicalDifficulties_btn = New System.Windows.Forms.Button()
        Me.OnBreak_btn = New System.Windows.Forms.Button()
        Me.Resuming_From_Break_btn = New System.Windows.Forms.Button()
        Me.ManualCapture = New System.Windows.Forms.RadioButton()
        Me.Autocapture = New System.Windows.Forms.RadioButton()
        Me.Profile_tab_btn = New System.Windows.Forms.Button()
        Me.PowerPoint_tab_btn = New System.Windows.Forms.Button()
        Me.Images_tab_btn = New System.Windows.Forms.Button()
        Me.WebBrowser_tab_btn = New System.Windows.Forms.Button()
        Me.External_Tab_Btn = New System.Windows.Forms.Button()
        Me.Whiteboard_btn = New System.Windows.Forms.Button()
        Me.Captioner_tab_btn = New System.Windows.Forms.Button()
        Me.ViewUpload_tab_btn = New System.Windows.Forms.Button()
        Me.Chat_tab_btn = New System.Windows.Forms.Button()
        Me.Profiles = New System.Windows.Forms.Button()
        Me.Devices_btn = New System.Windows.Forms.Button()
        Me.ShowVideo = New System.Windows.Forms.Button()
        Me.TopCorner_btn = New System.Windows.Forms.Button()
        Me.Contractin_btn = New System.Windows.Forms.Button()
        Me.Expandout_btn = New System.Windows.Forms.Button()
        Me.Shrink = New System.Windows.Forms.Button()
        Me.Expand = New System.Windows.Forms.Button()
        Me.videoinput1_btn = New System.Windows.Forms.Button()
        Me.videoinput2_btn = New System.Windows.Forms.Button()
        Me.networkstatus_btn = New System.Windows.Forms.Button()
        Me.ViewLog_btn = New System.Windows.Forms.Button()
        Me.HelpDisplay_btn = New System.Windows.Forms.Button()
        Me.WaveExControl2 = New TAPIEx.WaveExNet.WaveExControl()
        Me.WaveExControl3 = New TAPIEx.WaveExNet.WaveExControl()
        Me.WaveExCtrl1 = New TAPIEx.WaveExNet.WaveExControl()
        Me.StreamingStatus = New System.Windows.Forms.Label()
        Me.ConnectStatus = New System.Windows.Forms.Label()
        Me.TransportIdentifier = New System.Windows.Forms.Label()
        Me.pic = New System.Windows.Forms.PictureBox()
        Me.SlideVerificationIndicator = New System.Windows.Forms.PictureBox()
        Me.StatusCode_tb = New System.Windows.Forms.Label()
        Me.RunCodeStatus_txt = New System.Windows.Forms.Label()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.Status_txt = New System.Windows.Forms.Label()
        Me.StatusCodeRight_label = New System.Windows.Forms.Label()
        Me.RunCodeStatusRight_label = New System.Windows.Forms.Label()
        Me.TransportIdentifierRight_label = New System.Windows.Forms.Label()
        Me.Mainscreen_tabcontrol = New System.Windows.Forms.TabControl()
        Me.UserEntryTab = New System.Windows.Forms.TabPage()
        Me.PowerPointViewerTab = New System.Windows.Forms.TabPage()
        Me.ImageBrowserTab = New System.Windows.Forms.TabPage()
        Me.WebBrowserTab = New System.Windows.Forms.TabPage()
        Me.ExternalCaptureTab = New System.Windows.Forms.TabPage()
        Me.WhiteboardTab = New System.Windows.Forms.TabPage()
        Me.CaptionerTab = New System.Windows.Forms.TabPage()
        Me.PreviewTab = New System.Windows.Forms.TabPage()
        Me.ChatTab = New System.Windows.Forms.TabPage()
        Me.UserEntryPanel = New System.Windows.Forms.Panel()
        Me.sUserInfoMainTab = New System.Windows.Forms.TabControl()
        Me.sUserInfoTab = New System.Windows.Forms.TabPage()
        Me.sDeviceTab = New System.Windows.Forms.TabPage()
        Me.PresenterName_label = New System.Windows.Forms.Label()
        Me.PresenterName_tbox = New System.Windows.Forms.TextBox()
        Me.WebcastTitle_label = New System.Windows.Forms.Label()
        Me.WebcastTitle_tbox = New System.Windows.Forms.TextBox()
        Me.UserName_label = New System.Windows.Forms.Label()
        Me.UserName_tbox = New System.Windows.Forms.TextBox()
        Me.WebcastFolder_label = New System.Windows.Forms.Label()
        Me.WebcastFolder_tbox = New System.Windows.Forms.TextBox()
        Me.EmailAddress_label = New System.Windows.Forms.Label()
        Me.EmailAddress_tbox = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TargetAudienceDropList = New System.Windows.Forms.ComboBox()
        Me.LiveWebcastYes_rb = New System.Windows.Forms.RadioButton()
        Me.LiveWebcastNo_rb = New System.Windows.Forms.RadioButton()
        Me.adaptercombo = New System.Windows.Forms.ComboBox()
        Me.SaveSettings_btn = New System.Windows.Forms.Button()
        Me.Configuration = New System.Windows.Forms.Button()
        Me.OpenUserProfile_btn = New System.Windows.Forms.Button()
        Me.SaveProfile_btn = New System.Windows.Forms.Button()
        Me.Register_btn = New System.Windows.Forms.Button()
        Me.DevicesPanel = New System.Windows.Forms.Panel()
        Me.VideoDevice_label = New System.Windows.Forms.Label()
        Me.cboVideoSource1 = New System.Windows.Forms.ComboBox()
        Me.AudioDevice_label = New System.Windows.Forms.Label()
        Me.cboAudioSource1 = New System.Windows.Forms.ComboBox()
        Me.AudioInput_label = New System.Windows.Forms.Label()
        Me.cboAudioInputPins = New System.Windows.Forms.ComboBox()
        Me.ExternalDevice_label = New System.Windows.Forms.Label()
        Me.cboExternalCaptureDevices = New System.Windows.Forms.ComboBox()
        Me.RefreshDev = New System.Windows.Forms.Button()
        Me.VerfiySCaudiomixer_btn = New System.Windows.Forms.Button()
        Me.CameraAsAudioSource_Yes_Cbox = New System.Windows.Forms.RadioButton()
        Me.CameraAsAudioSource_No_Cbox = New System.Windows.Forms.RadioButton()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.PowerPoint_LocatePres_btn = New System.Windows.Forms.Button()
        Me.Powerpoint_OpenPresentation_btn = New System.Windows.Forms.Button()
        Me.PowerPointFirstSlide_btn = New System.Windows.Forms.Button()
        Me.PowerPoint_PrevSlide_btn = New System.Windows.Forms.Button()
        Me.PowerPoint_NextSlide_btn = New System.Windows.Forms.Button()
        Me.PowerPoint_LastSlide_btn = New System.Windows.Forms.Button()
        Me.PowerPoint_SendSlide_btn = New System.Windows.Forms.Button()
        Me.PowerPoint_ExportPresentation_btn = New System.Windows.Forms.Button()
        Me.PowerPoint_copy_btn = New System.Windows.Forms.Button()
        Me.PPTAutocapture = New System.Windows.Forms.CheckBox()
        Me.pptPenMode = New System.Windows.Forms.CheckBox()
        Me.PowerPoint_FileOpenGroupbox = New System.Windows.Forms.GroupBox()
        Me.PowerPnt_Desktop_btn = New System.Windows.Forms.Button()
        Me.PowerPnt_myDocs_btn = New System.Windows.Forms.Button()
        Me.RefreshPPTFileBrowser_btn = New System.Windows.Forms.Button()
        Me.PowerPoint_Drive1 = New Microsoft.VisualBasic.Compatibility.VB6.DriveListBox()
        Me.PowerPoint_Dir1 = New Microsoft.VisualBasic.Compatibility.VB6.DirListBox()
        Me.PowerPoint_File1 = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox()
        Me.PowerPointDropBox = New System.Windows.Forms.Panel()
        Me.PowerPointDropBox_label = New System.Windows.Forms.Label()
        Me.frmSS = New System.Windows.Forms.GroupBox()
        Me.DesktopFolder = New System.Windows.Forms.Button()
        Me.MyDocuments_btn = New System.Windows.Forms.Button()
        Me.ImageBrowser_ShowPPTFolder_btn = New System.Windows.Forms.Button()
        Me.ImageBack_btn = New System.Windows.Forms.Button()
        Me.ImageFwd_btn = New System.Windows.Forms.Button()
        Me.Zoom_100 = New System.Windows.Forms.Button()
        Me.Image_Zoomin_button = New System.Windows.Forms.Button()
        Me.ImageCopy_btn = New System.Windows.Forms.Button()
        Me.ImageBrowser_SendFile_btn = New System.Windows.Forms.Button()
        Me.AutoMaticImageSlideCapture = New System.Windows.Forms.CheckBox()
        Me.ImageBrowser_Drive1 = New Microsoft.VisualBasic.Compatibility.VB6.DriveListBox()
        Me.ImageBrowser_Dir1 = New Microsoft.VisualBasic.Compatibility.VB6.DirListBox()
        Me.ImageBrowser_File1 = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox()
        Me.BrowsePic = New System.Windows.Forms.PictureBox()
        Me.Browser_Back_btn = New System.Windows.Forms.Button()
        Me.Browser_Forward_btn = New System.Windows.Forms.Button()
        Me.Browser_Home_btn = New System.Windows.Forms.Button()
        Me.Browser_refresh_btn = New System.Windows.Forms.Button()
        Me.WebBrowserZoomIn_btn = New System.Windows.Forms.Button()
        Me.WebBrowser_zoomout_btn = New System.Windows.Forms.Button()
        Me.WebBrowserCopy = New System.Windows.Forms.Button()
        Me.Browser_Export_btn = New System.Windows.Forms.Button()
        Me.Browser_SendImage_btn = New System.Windows.Forms.Button()
        Me.UrlLabel = New System.Windows.Forms.Label()
        Me.Browser_URLBox = New System.Windows.Forms.TextBox()
        Me.BrowserPicBox = New System.Windows.Forms.PictureBox()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.ExcapSource_label = New System.Windows.Forms.Label()
        Me.ExternalCaptureDeviceList = New System.Windows.Forms.ComboBox()
        Me.ActivateExternalDevice_btn = New System.Windows.Forms.Button()
        Me.CloseExternalDevice_btn = New System.Windows.Forms.Button()
        Me.ExternalPanic_btn = New System.Windows.Forms.Button()
        Me.Config_btn = New System.Windows.Forms.Button()
        Me.btnsnapshot = New System.Windows.Forms.Button()
        Me.ExternalImageClipboardCopy_btn = New System.Windows.Forms.Button()
        Me.ExternalAutomaticCapture_cbox = New System.Windows.Forms.CheckBox()
        Me.ExternalAutoCapture_slider = New gTrackBar.gTrackBar()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.pcbFrame = New System.Windows.Forms.PictureBox()
        Me.Whiteboard_draw_btn = New System.Windows.Forms.Button()
        Me.WhiteBoard_line_btn = New System.Windows.Forms.Button()
        Me.Whiteboard_Box_btn = New System.Windows.Forms.Button()
        Me.Whiteboard_circle_button = New System.Windows.Forms.Button()
        Me.Whiteboard_text_btn = New System.Windows.Forms.Button()
        Me.whiteboard_erase_btn = New System.Windows.Forms.Button()
        Me.Whitebord_new = New System.Windows.Forms.Button()
        Me.whiteboard_open_btn = New System.Windows.Forms.Button()
        Me.whiteboard_paste = New System.Windows.Forms.Button()
        Me.whiteboard_saveas_btn = New System.Windows.Forms.Button()
        Me.whiteboard_black_btn = New System.Windows.Forms.Button()
        Me.whiteboard_red_btn = New System.Windows.Forms.Button()
        Me.whiteboard_green_btn = New System.Windows.Forms.Button()
        Me.whiteboard_blue_btn = New System.Windows.Forms.Button()
        Me.whiteboard_white_btn = New System.Windows.Forms.Button()
        Me.Whiteboard_colorpicker_btn = New System.Windows.Forms.Button()
        Me.whiteboard_colorbox = New System.Windows.Forms.PictureBox()
        Me.WhiteBoard_FontSelector_btn = New System.Windows.Forms.Button()
        Me.Whiteboard_fontsize_dropdown = New System.Windows.Forms.ComboBox()
        Me.WhiteBoard_PenWidth_slider = New gTrackBar.gTrackBar()
        Me.whiteboard_capture_button = New System.Windows.Forms.Button()
        Me.WhiteBoardTextEntryBox_tbox = New System.Windows.Forms.TextBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Whiteboard_x_coord_label = New System.Windows.Forms.Label()
        Me.Whiteboard_y_coord_label = New System.Windows.Forms.Label()
        Me.whiteboard = New System.Windows.Forms.PictureBox()
        Me.WhiteBoardTextFollow_label = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.SendCaption = New System.Windows.Forms.Button()
        Me.ClearCaption = New System.Windows.Forms.Button()
        Me.CaptionPaste_btn = New System.Windows.Forms.Button()
        Me.WebCaption_btn = New System.Windows.Forms.Button()
        Me.CaptionSplitView_btn = New System.Windows.Forms.Button()
        Me.CaptionFont_larger_btn = New System.Windows.Forms.Button()
        Me.CaptionFont_Smaller_btn = New System.Windows.Forms.Button()
        Me.AutoCaption_cbox = New System.Windows.Forms.CheckBox()
        Me.CaptionBrowserURLBox_label = New System.Windows.Forms.Label()
        Me.CaptionBrowserURLBox_tbox = New System.Windows.Forms.TextBox()
        Me.CaptionBrowserRefresh_btn = New System.Windows.Forms.Button()
        Me.CaptionerTextBox = New System.Windows.Forms.TextBox()
        Me.CaptionDivider_panel = New System.Windows.Forms.Panel()
        Me.CaptionWebBrowser = New System.Windows.Forms.WebBrowser()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.PlayLocal = New System.Windows.Forms.Button()
        Me.PreviewLive = New System.Windows.Forms.Button()
        Me.URL_btn = New System.Windows.Forms.Button()
        Me.PreviewLocal = New System.Windows.Forms.Button()
        Me.PreviewLastLive_btn = New System.Windows.Forms.Button()
        Me.PreviewHome_btn = New System.Windows.Forms.Button()
        Me.ViewBrowser_btn = New System.Windows.Forms.Button()
        Me.FlashPlay_btn = New System.Windows.Forms.Button()
        Me.html5_btn = New System.Windows.Forms.Button()
        Me.BrowseFolder_btn = New System.Windows.Forms.Button()
        Me.OpenLastCaptureFolder_btn = New System.Windows.Forms.Button()
        Me.CreateLocalPodcast_btn = New System.Windows.Forms.Button()
        Me.UploadWebcastManual_btn = New System.Windows.Forms.Button()
        Me.UploadProgressBar = New System.Windows.Forms.ProgressBar()
        Me.ManualUploadFilename_txt = New System.Windows.Forms.Label()
        Me.CopyWebcastToUSB = New System.Windows.Forms.Button()
        Me.CopytoUsbDriveListBox = New Microsoft.VisualBasic.Compatibility.VB6.DriveListBox()
        Me.RefreshExternalDrive = New System.Windows.Forms.Button()
        Me.PreviewDriveListBox1 = New Microsoft.VisualBasic.Compatibility.VB6.DriveListBox()
        Me.PreviewDirListBox1 = New Microsoft.VisualBasic.Compatibility.VB6.DirListBox()
        Me.Player = New AxWMPLib.AxWindowsMediaPlayer()
        Me.PreviewLabel = New System.Windows.Forms.Label()
        Me.PreviewPictureBox = New System.Windows.Forms.PictureBox()
        Me.ChatRefresh_btn = New System.Windows.Forms.Button()
        Me.CopyClipboard_btn = New System.Windows.Forms.Button()
        Me.ChatinBrowser_btn = New System.Windows.Forms.Button()
        Me.ChatSendImage_btn = New System.Windows.Forms.Button()
        Me.ChatURL_textbox = New System.Windows.Forms.TextBox()
        Me.ChatBrowserPic = New System.Windows.Forms.PictureBox()
        Me.ChatBrowser = New System.Windows.Forms.WebBrowser()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ExternalTimer_timer = New System.Windows.Forms.Timer(Me.components)
        Me.RegistrationTimer = New System.Windows.Forms.Timer(Me.components)
        Me.VerifySlideTimer = New System.Windows.Forms.Timer(Me.components)
        Me.VolumeLevelTimer = New System.Windows.Forms.Timer(Me.components)
        Me.HeartbeatTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ErrorTimer = New System.Windows.Forms.Timer(Me.components)
        Me.CaptionStatusTImer = New System.Windows.Forms.Timer(Me.components)
        Me.AutoCaptureTimer = New System.Windows.Forms.Timer(Me.components)
        Me.CaptionerContextMenu_cm = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CaptionBrowserContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PreviewContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CaptureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CaptureToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviewStrip_home = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewInPlayerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewInBrowserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewInFlashToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenInFileManagerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreatePodcastFlashToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewInHTML5PlayerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UploadFileSystemWatcher = New System.IO.FileSystemWatcher()
        Me.DirectoryEntry1 = New System.DirectoryServices.DirectoryEntry()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.ImageBrowser_FileSystemWatcher1 = New System.IO.FileSystemWatcher()
        Me.ProfileOpenDialog = New System.Windows.Forms.OpenFileDialog()
        Me.Profiles_saveDialog = New System.Windows.Forms.SaveFileDialog()
        Me.WhiteBoard_FileOpenDialog = New System.Windows.Forms.OpenFileDialog()
        Me.whiteboard_SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.ExportPowerPointFolderDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Whiteboard_ColorDialog = New System.Windows.Forms.ColorDialog()
        Me.Whiteboard_FontDialog = New System.Windows.Forms.FontDialog()
        Me.Panel1.SuspendLayout()
        Me.Mainscreen_tabcontrol.SuspendLayout()
        Me.UserEntryTab.SuspendLayout()
        Me.PowerPointViewerTab.SuspendLayout()
        Me.ImageBrowserTab.SuspendLayout()
        Me.WebBrowserTab.SuspendLayout()
        Me.ExternalCaptureTab.SuspendLayout()
        Me.WhiteboardTab.SuspendLayout()
        Me.CaptionerTab.SuspendLayout()
        Me.PreviewTab.SuspendLayout()
        Me.ChatTab.SuspendLayout()
        Me.UserEntryPanel.SuspendLayout()
        Me.sUserInfoMainTab.SuspendLayout()
        Me.sUserInfoTab.SuspendLayout()
        Me.sDeviceTab.SuspendLayout()
        Me.DevicesPanel.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PowerPoint_FileOpenGroupbox.SuspendLayout()
        Me.PowerPointDropBox.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.CaptionerContextMenu_cm.SuspendLayout()
        Me.CaptionBrowserContextMenuStrip.SuspendLayout()
        Me.PreviewContextMenuStrip.SuspendLayout()
        CType(Me.VideoDesktopOverlay_picbox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SlideVerificationIndicator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BrowsePic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BrowserPicBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pcbFrame, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.whiteboard_colorbox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.whiteboard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PreviewPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChatBrowserPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UploadFileSystemWatcher, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageBrowser_FileSystemWatcher1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.VideoDesktopOverlay_picbox)
        Me.Panel1.Controls.Add(Me.VideoDesktopShim_panel)
        Me.Panel1.Controls.Add(Me.Panel_Preview)
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Location = New System.Drawing.Point(4, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(328, 248)
        Me.Panel1.TabIndex = 0
        '
        'Panel_Preview
        '
        Me.Panel_Preview.BackColor = System.Drawing.Color.Black
        Me.Panel_Preview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel_Preview.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Preview.Name = "Panel_Preview"
        Me.Panel_Preview.Size = New System.Drawing.Size(324, 244)
        Me.Panel_Preview.TabIndex = 0
        '
        'VideoDesktopShim_panel
        '
        Me.VideoDesktopShim_panel.Location = New System.Drawing.Point(0, 0)
        Me.VideoDesktopShim_panel.Name = "VideoDesktopShim_panel"
        Me.VideoDesktopShim_panel.Size = New System.Drawing.Size(324, 244)
        Me.VideoDesktopShim_panel.TabIndex = 1
        Me.VideoDesktopShim_panel.Visible = False
        '
        'VideoDesktopOverlay_picbox
        '
        Me.VideoDesktopOverlay_picbox.Location = New System.Drawing.Point(0, 0)
        Me.VideoDesktopOverlay_picbox.Name = "VideoDesktopOverlay_picbox"
        Me.VideoDesktopOverlay_picbox.Size = New System.Drawing.Size(324, 244)
        Me.VideoDesktopOverlay_picbox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.VideoDesktopOverlay_picbox.TabIndex = 2
        Me.VideoDesktopOverlay_picbox.TabStop = False
        Me.VideoDesktopOverlay_picbox.Visible = False
        '
        'SpectrumViewCtrl1
        '
        Me.SpectrumViewCtrl1.Location = New System.Drawing.Point(4, 256)
        Me.SpectrumViewCtrl1.Name = "SpectrumViewCtrl1"
        Me.SpectrumViewCtrl1.Size = New System.Drawing.Size(162, 36)
        Me.SpectrumViewCtrl1.TabIndex = 1
        '
        'SpectrumViewCtrl2
        '
        Me.SpectrumViewCtrl2.Location = New System.Drawing.Point(170, 256)
        Me.SpectrumViewCtrl2.Name = "SpectrumViewCtrl2"
        Me.SpectrumViewCtrl2.Size = New System.Drawing.Size(162, 36)
        Me.SpectrumViewCtrl2.TabIndex = 2
        '
        'VuMeter1
        '
        Me.VuMeter1.Location = New System.Drawing.Point(4, 296)
        Me.VuMeter1.Name = "VuMeter1"
        Me.VuMeter1.Size = New System.Drawing.Size(328, 20)
        Me.VuMeter1.TabIndex = 3
        '
        'GTrackBar1
        '
        Me.GTrackBar1.Location = New System.Drawing.Point(4, 320)
        Me.GTrackBar1.Name = "GTrackBar1"
        Me.GTrackBar1.Size = New System.Drawing.Size(244, 26)
        Me.GTrackBar1.TabIndex = 4
        '
        'ShowAudioMixer_btn
        '
        Me.ShowAudioMixer_btn.Location = New System.Drawing.Point(252, 320)
        Me.ShowAudioMixer_btn.Name = "ShowAudioMixer_btn"
        Me.ShowAudioMixer_btn.Size = New System.Drawing.Size(80, 26)
        Me.ShowAudioMixer_btn.TabIndex = 5
        Me.ShowAudioMixer_btn.Text = "Mixer"
        Me.ShowAudioMixer_btn.UseVisualStyleBackColor = True
        '
        'StartStreaming
        '
        Me.StartStreaming.Location = New System.Drawing.Point(4, 350)
        Me.StartStreaming.Name = "StartStreaming"
        Me.StartStreaming.Size = New System.Drawing.Size(106, 36)
        Me.StartStreaming.TabIndex = 6
        Me.StartStreaming.Text = "Start"
        Me.StartStreaming.UseVisualStyleBackColor = True
        '
        'StopStreaming
        '
        Me.StopStreaming.Location = New System.Drawing.Point(114, 350)
        Me.StopStreaming.Name = "StopStreaming"
        Me.StopStreaming.Size = New System.Drawing.Size(106, 36)
        Me.StopStreaming.TabIndex = 7
        Me.StopStreaming.Text = "Stop"
        Me.StopStreaming.UseVisualStyleBackColor = True
        '
        'ExitButton
        '
        Me.ExitButton.Location = New System.Drawing.Point(224, 350)
        Me.ExitButton.Name = "ExitButton"
        Me.ExitButton.Size = New System.Drawing.Size(108, 36)
        Me.ExitButton.TabIndex = 8
        Me.ExitButton.Text = "Exit"
        Me.ExitButton.UseVisualStyleBackColor = True
        '
        'ScreenCapture_btn
        '
        Me.ScreenCapture_btn.Location = New System.Drawing.Point(4, 390)
        Me.ScreenCapture_btn.Name = "ScreenCapture_btn"
        Me.ScreenCapture_btn.Size = New System.Drawing.Size(106, 26)
        Me.ScreenCapture_btn.TabIndex = 9
        Me.ScreenCapture_btn.Text = "Capture Screen"
        Me.ScreenCapture_btn.UseVisualStyleBackColor = True
        '
        'CapExternal_btn
        '
        Me.CapExternal_btn.Location = New System.Drawing.Point(114, 390)
        Me.CapExternal_btn.Name = "CapExternal_btn"
        Me.CapExternal_btn.Size = New System.Drawing.Size(106, 26)
        Me.CapExternal_btn.TabIndex = 10
        Me.CapExternal_btn.Text = "Capture External"
        Me.CapExternal_btn.UseVisualStyleBackColor = True
        '
        'PowerPointMain_btn
        '
        Me.PowerPointMain_btn.Location = New System.Drawing.Point(224, 390)
        Me.PowerPointMain_btn.Name = "PowerPointMain_btn"
        Me.PowerPointMain_btn.Size = New System.Drawing.Size(108, 26)
        Me.PowerPointMain_btn.TabIndex = 11
        Me.PowerPointMain_btn.Text = "Capture Slide"
        Me.PowerPointMain_btn.UseVisualStyleBackColor = True
        '
        'GrabThumbnail_btn
        '
        Me.GrabThumbnail_btn.Location = New System.Drawing.Point(4, 420)
        Me.GrabThumbnail_btn.Name = "GrabThumbnail_btn"
        Me.GrabThumbnail_btn.Size = New System.Drawing.Size(106, 26)
        Me.GrabThumbnail_btn.TabIndex = 12
        Me.GrabThumbnail_btn.Text = "Capture Video"
        Me.GrabThumbnail_btn.UseVisualStyleBackColor = True
        '
        'Send_As_Start_slide_btn
        '
        Me.Send_As_Start_slide_btn.Location = New System.Drawing.Point(114, 420)
        Me.Send_As_Start_slide_btn.Name = "Send_As_Start_slide_btn"
        Me.Send_As_Start_slide_btn.Size = New System.Drawing.Size(106, 26)
        Me.Send_As_Start_slide_btn.TabIndex = 13
        Me.Send_As_Start_slide_btn.Text = "As Start Slide"
        Me.Send_As_Start_slide_btn.UseVisualStyleBackColor = True
        '
        'SendURL_btn
        '
        Me.SendURL_btn.Location = New System.Drawing.Point(224, 420)
        Me.SendURL_btn.Name = "SendURL_btn"
        Me.SendURL_btn.Size = New System.Drawing.Size(108, 26)
        Me.SendURL_btn.TabIndex = 14
        Me.SendURL_btn.Text = "Send URL"
        Me.SendURL_btn.UseVisualStyleBackColor = True
        '
        'PresentationStarts_btn
        '
        Me.PresentationStarts_btn.Location = New System.Drawing.Point(4, 450)
        Me.PresentationStarts_btn.Name = "PresentationStarts_btn"
        Me.PresentationStarts_btn.Size = New System.Drawing.Size(106, 26)
        Me.PresentationStarts_btn.TabIndex = 15
        Me.PresentationStarts_btn.Text = "Pres. Starts"
        Me.PresentationStarts_btn.UseVisualStyleBackColor = True
        '
        'EventStartingShortly_btn
        '
        Me.EventStartingShortly_btn.Location = New System.Drawing.Point(114, 450)
        Me.EventStartingShortly_btn.Name = "EventStartingShortly_btn"
        Me.EventStartingShortly_btn.Size = New System.Drawing.Size(106, 26)
        Me.EventStartingShortly_btn.TabIndex = 16
        Me.EventStartingShortly_btn.Text = "Starting Shortly"
        Me.EventStartingShortly_btn.UseVisualStyleBackColor = True
        '
        'TechnicalDifficulties_btn
        '
        Me.TechnicalDifficulties_btn.Location = New System.Drawing.Point(224, 450)
        Me.TechnicalDifficulties_btn.Name = "TechnicalDifficulties_btn"
        Me.TechnicalDifficulties_btn.Size = New System.Drawing.Size(108, 26)
        Me.TechnicalDifficulties_btn.TabIndex = 17
        Me.TechnicalDifficulties_btn.Text = "Tech. Problems"
        Me.TechnicalDifficulties_btn.UseVisualStyleBackColor = True
        '
        'OnBreak_btn
        '
        Me.OnBreak_btn.Location = New System.Drawing.Point(4, 480)
        Me.OnBreak_btn.Name = "OnBreak_btn"
        Me.OnBreak_btn.Size = New System.Drawing.Size(106, 26)
        Me.OnBreak_btn.TabIndex = 18
        Me.OnBreak_btn.Text = "On Break"
        Me.OnBreak_btn.UseVisualStyleBackColor = True
        '
        'Resuming_From_Break_btn
        '
        Me.Resuming_From_Break_btn.Location = New System.Drawing.Point(114, 480)
        Me.Resuming_From_Break_btn.Name = "Resuming_From_Break_btn"
        Me.Resuming_From_Break_btn.Size = New System.Drawing.Size(106, 26)
        Me.Resuming_From_Break_btn.TabIndex = 19
        Me.Resuming_From_Break_btn.Text = "Resuming"
        Me.Resuming_From_Break_btn.UseVisualStyleBackColor = True
        '
        'ManualCapture
        '
        Me.ManualCapture.AutoSize = True
        Me.ManualCapture.Checked = True
        Me.ManualCapture.Location = New System.Drawing.Point(226, 482)
        Me.ManualCapture.Name = "ManualCapture"
        Me.ManualCapture.Size = New System.Drawing.Size(56, 22)
        Me.ManualCapture.TabIndex = 20
        Me.ManualCapture.Text = "Manual"
        Me.ManualCapture.UseVisualStyleBackColor = True
        '
        'Autocapture
        '
        Me.Autocapture.AutoSize = True
        Me.Autocapture.Location = New System.Drawing.Point(284, 482)
        Me.Autocapture.Name = "Autocapture"
        Me.Autocapture.Size = New System.Drawing.Size(48, 22)
        Me.Autocapture.TabIndex = 21
        Me.Autocapture.Text = "Auto"
        Me.Autocapture.UseVisualStyleBackColor = True
        '
        'Profile_tab_btn
        '
        Me.Profile_tab_btn.Location = New System.Drawing.Point(4, 514)
        Me.Profile_tab_btn.Name = "Profile_tab_btn"
        Me.Profile_tab_btn.Size = New System.Drawing.Size(106, 26)
        Me.Profile_tab_btn.TabIndex = 22
        Me.Profile_tab_btn.Text = "Settings (F8)"
        Me.Profile_tab_btn.UseVisualStyleBackColor = True
        '
        'PowerPoint_tab_btn
        '
        Me.PowerPoint_tab_btn.Location = New System.Drawing.Point(114, 514)
        Me.PowerPoint_tab_btn.Name = "PowerPoint_tab_btn"
        Me.PowerPoint_tab_btn.Size = New System.Drawing.Size(106, 26)
        Me.PowerPoint_tab_btn.TabIndex = 23
        Me.PowerPoint_tab_btn.Text = "PowerPoint (F1)"
        Me.PowerPoint_tab_btn.UseVisualStyleBackColor = True
        '
        'Images_tab_btn
        '
        Me.Images_tab_btn.Location = New System.Drawing.Point(224, 514)
        Me.Images_tab_btn.Name = "Images_tab_btn"
        Me.Images_tab_btn.Size = New System.Drawing.Size(108, 26)
        Me.Images_tab_btn.TabIndex = 24
        Me.Images_tab_btn.Text = "Images (F2)"
        Me.Images_tab_btn.UseVisualStyleBackColor = True
        '
        'WebBrowser_tab_btn
        '
        Me.WebBrowser_tab_btn.Location = New System.Drawing.Point(4, 544)
        Me.WebBrowser_tab_btn.Name = "WebBrowser_tab_btn"
        Me.WebBrowser_tab_btn.Size = New System.Drawing.Size(106, 26)
        Me.WebBrowser_tab_btn.TabIndex = 25
        Me.WebBrowser_tab_btn.Text = "Web (F3)"
        Me.WebBrowser_tab_btn.UseVisualStyleBackColor = True
        '
        'External_Tab_Btn
        '
        Me.External_Tab_Btn.Location = New System.Drawing.Point(114, 544)
        Me.External_Tab_Btn.Name = "External_Tab_Btn"
        Me.External_Tab_Btn.Size = New System.Drawing.Size(106, 26)
        Me.External_Tab_Btn.TabIndex = 26
        Me.External_Tab_Btn.Text = "External (F4)"
        Me.External_Tab_Btn.UseVisualStyleBackColor = True
        '
        'Whiteboard_btn
        '
        Me.Whiteboard_btn.Location = New System.Drawing.Point(224, 544)
        Me.Whiteboard_btn.Name = "Whiteboard_btn"
        Me.Whiteboard_btn.Size = New System.Drawing.Size(108, 26)
        Me.Whiteboard_btn.TabIndex = 27
        Me.Whiteboard_btn.Text = "Whiteboard (F5)"
        Me.Whiteboard_btn.UseVisualStyleBackColor = True
        '
        'Captioner_tab_btn
        '
        Me.Captioner_tab_btn.Location = New System.Drawing.Point(4, 574)
        Me.Captioner_tab_btn.Name = "Captioner_tab_btn"
        Me.Captioner_tab_btn.Size = New System.Drawing.Size(106, 26)
        Me.Captioner_tab_btn.TabIndex = 28
        Me.Captioner_tab_btn.Text = "Captions (F6)"
        Me.Captioner_tab_btn.UseVisualStyleBackColor = True
        '
        'ViewUpload_tab_btn
        '
        Me.ViewUpload_tab_btn.Location = New System.Drawing.Point(114, 574)
        Me.ViewUpload_tab_btn.Name = "ViewUpload_tab_btn"
        Me.ViewUpload_tab_btn.Size = New System.Drawing.Size(106, 26)
        Me.ViewUpload_tab_btn.TabIndex = 29
        Me.ViewUpload_tab_btn.Text = "View/Upload (F7)"
        Me.ViewUpload_tab_btn.UseVisualStyleBackColor = True
        '
        'Chat_tab_btn
        '
        Me.Chat_tab_btn.Location = New System.Drawing.Point(224, 574)
        Me.Chat_tab_btn.Name = "Chat_tab_btn"
        Me.Chat_tab_btn.Size = New System.Drawing.Size(108, 26)
        Me.Chat_tab_btn.TabIndex = 30
        Me.Chat_tab_btn.Text = "Chat (F9)"
        Me.Chat_tab_btn.UseVisualStyleBackColor = True
        '
        'Profiles
        '
        Me.Profiles.Location = New System.Drawing.Point(4, 608)
        Me.Profiles.Name = "Profiles"
        Me.Profiles.Size = New System.Drawing.Size(80, 24)
        Me.Profiles.TabIndex = 31
        Me.Profiles.Text = "Settings"
        Me.Profiles.UseVisualStyleBackColor = True
        '
        'Devices_btn
        '
        Me.Devices_btn.Location = New System.Drawing.Point(88, 608)
        Me.Devices_btn.Name = "Devices_btn"
        Me.Devices_btn.Size = New System.Drawing.Size(80, 24)
        Me.Devices_btn.TabIndex = 32
        Me.Devices_btn.Text = "Device"
        Me.Devices_btn.UseVisualStyleBackColor = True
        '
        'ShowVideo
        '
        Me.ShowVideo.Location = New System.Drawing.Point(172, 608)
        Me.ShowVideo.Name = "ShowVideo"
        Me.ShowVideo.Size = New System.Drawing.Size(80, 24)
        Me.ShowVideo.TabIndex = 33
        Me.ShowVideo.Text = "Video Pin"
        Me.ShowVideo.UseVisualStyleBackColor = True
        '
        'TopCorner_btn
        '
        Me.TopCorner_btn.Location = New System.Drawing.Point(256, 608)
        Me.TopCorner_btn.Name = "TopCorner_btn"
        Me.TopCorner_btn.Size = New System.Drawing.Size(80, 24)
        Me.TopCorner_btn.TabIndex = 34
        Me.TopCorner_btn.Text = "Top Corner"
        Me.TopCorner_btn.UseVisualStyleBackColor = True
        '
        'Contractin_btn
        '
        Me.Contractin_btn.Location = New System.Drawing.Point(4, 636)
        Me.Contractin_btn.Name = "Contractin_btn"
        Me.Contractin_btn.Size = New System.Drawing.Size(80, 24)
        Me.Contractin_btn.TabIndex = 35
        Me.Contractin_btn.Text = "<< Contract"
        Me.Contractin_btn.UseVisualStyleBackColor = True
        '
        'Expandout_btn
        '
        Me.Expandout_btn.Location = New System.Drawing.Point(88, 636)
        Me.Expandout_btn.Name = "Expandout_btn"
        Me.Expandout_btn.Size = New System.Drawing.Size(80, 24)
        Me.Expandout_btn.TabIndex = 36
        Me.Expandout_btn.Text = "Expand >>"
        Me.Expandout_btn.UseVisualStyleBackColor = True
        '
        'Shrink
        '
        Me.Shrink.Location = New System.Drawing.Point(172, 636)
        Me.Shrink.Name = "Shrink"
        Me.Shrink.Size = New System.Drawing.Size(80, 24)
        Me.Shrink.TabIndex = 37
        Me.Shrink.Text = "Shrink"
        Me.Shrink.UseVisualStyleBackColor = True
        '
        'Expand
        '
        Me.Expand.Location = New System.Drawing.Point(256, 636)
        Me.Expand.Name = "Expand"
        Me.Expand.Size = New System.Drawing.Size(80, 24)
        Me.Expand.TabIndex = 38
        Me.Expand.Text = "Expand"
        Me.Expand.UseVisualStyleBackColor = True
        '
        'videoinput1_btn
        '
        Me.videoinput1_btn.Location = New System.Drawing.Point(4, 664)
        Me.videoinput1_btn.Name = "videoinput1_btn"
        Me.videoinput1_btn.Size = New System.Drawing.Size(80, 24)
        Me.videoinput1_btn.TabIndex = 39
        Me.videoinput1_btn.Text = "Video Input 1"
        Me.videoinput1_btn.UseVisualStyleBackColor = True
        '
        'videoinput2_btn
        '
        Me.videoinput2_btn.Location = New System.Drawing.Point(88, 664)
        Me.videoinput2_btn.Name = "videoinput2_btn"
        Me.videoinput2_btn.Size = New System.Drawing.Size(80, 24)
        Me.videoinput2_btn.TabIndex = 40
        Me.videoinput2_btn.Text = "Video Input 2"
        Me.videoinput2_btn.UseVisualStyleBackColor = True
        '
        'networkstatus_btn
        '
        Me.networkstatus_btn.Location = New System.Drawing.Point(172, 664)
        Me.networkstatus_btn.Name = "networkstatus_btn"
        Me.networkstatus_btn.Size = New System.Drawing.Size(80, 24)
        Me.networkstatus_btn.TabIndex = 41
        Me.networkstatus_btn.Text = "Network"
        Me.networkstatus_btn.UseVisualStyleBackColor = True
        '
        'ViewLog_btn
        '
        Me.ViewLog_btn.Location = New System.Drawing.Point(256, 664)
        Me.ViewLog_btn.Name = "ViewLog_btn"
        Me.ViewLog_btn.Size = New System.Drawing.Size(80, 24)
        Me.ViewLog_btn.TabIndex = 42
        Me.ViewLog_btn.Text = "View Log"
        Me.ViewLog_btn.UseVisualStyleBackColor = True
        '
        'HelpDisplay_btn
        '
        Me.HelpDisplay_btn.Location = New System.Drawing.Point(4, 692)
        Me.HelpDisplay_btn.Name = "HelpDisplay_btn"
        Me.HelpDisplay_btn.Size = New System.Drawing.Size(80, 24)
        Me.HelpDisplay_btn.TabIndex = 43
        Me.HelpDisplay_btn.Text = "Help"
        Me.HelpDisplay_btn.UseVisualStyleBackColor = True
        '
        'WaveExControl2
        '
        Me.WaveExControl2.Location = New System.Drawing.Point(88, 692)
        Me.WaveExControl2.Name = "WaveExControl2"
        Me.WaveExControl2.Size = New System.Drawing.Size(80, 24)
        Me.WaveExControl2.TabIndex = 44
        '
        'WaveExControl3
        '
        Me.WaveExControl3.Location = New System.Drawing.Point(172, 692)
        Me.WaveExControl3.Name = "WaveExControl3"
        Me.WaveExControl3.Size = New System.Drawing.Size(80, 24)
        Me.WaveExControl3.TabIndex = 45
        '
        'WaveExCtrl1
        '
        Me.WaveExCtrl1.Location = New System.Drawing.Point(256, 692)
        Me.WaveExCtrl1.Name = "WaveExCtrl1"
        Me.WaveExCtrl1.Size = New System.Drawing.Size(80, 24)
        Me.WaveExCtrl1.TabIndex = 46
        '
        'StreamingStatus
        '
        Me.StreamingStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StreamingStatus.Location = New System.Drawing.Point(4, 722)
        Me.StreamingStatus.Name = "StreamingStatus"
        Me.StreamingStatus.Size = New System.Drawing.Size(328, 20)
        Me.StreamingStatus.TabIndex = 47
        Me.StreamingStatus.Text = "Ready"
        '
        'ConnectStatus
        '
        Me.ConnectStatus.Location = New System.Drawing.Point(4, 746)
        Me.ConnectStatus.Name = "ConnectStatus"
        Me.ConnectStatus.Size = New System.Drawing.Size(160, 18)
        Me.ConnectStatus.TabIndex = 48
        Me.ConnectStatus.Text = "Record Mode"
        '
        'TransportIdentifier
        '
        Me.TransportIdentifier.Location = New System.Drawing.Point(168, 746)
        Me.TransportIdentifier.Name = "TransportIdentifier"
        Me.TransportIdentifier.Size = New System.Drawing.Size(100, 18)
        Me.TransportIdentifier.TabIndex = 49
        Me.TransportIdentifier.Text = "Push"
        '
        'pic
        '
        Me.pic.Location = New System.Drawing.Point(276, 744)
        Me.pic.Name = "pic"
        Me.pic.Size = New System.Drawing.Size(28, 24)
        Me.pic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pic.TabIndex = 50
        Me.pic.TabStop = False
        '
        'SlideVerificationIndicator
        '
        Me.SlideVerificationIndicator.BackColor = System.Drawing.Color.Green
        Me.SlideVerificationIndicator.Location = New System.Drawing.Point(310, 746)
        Me.SlideVerificationIndicator.Name = "SlideVerificationIndicator"
        Me.SlideVerificationIndicator.Size = New System.Drawing.Size(18, 18)
        Me.SlideVerificationIndicator.TabIndex = 51
        Me.SlideVerificationIndicator.TabStop = False
        Me.SlideVerificationIndicator.Visible = False
        '
        'StatusCode_tb
        '
        Me.StatusCode_tb.Location = New System.Drawing.Point(4, 770)
        Me.StatusCode_tb.Name = "StatusCode_tb"
        Me.StatusCode_tb.Size = New System.Drawing.Size(160, 18)
        Me.StatusCode_tb.TabIndex = 52
        Me.StatusCode_tb.Text = ""
        '
        'RunCodeStatus_txt
        '
        Me.RunCodeStatus_txt.Location = New System.Drawing.Point(168, 770)
        Me.RunCodeStatus_txt.Name = "RunCodeStatus_txt"
        Me.RunCodeStatus_txt.Size = New System.Drawing.Size(164, 18)
        Me.RunCodeStatus_txt.TabIndex = 53
        Me.RunCodeStatus_txt.Text = ""
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(4, 794)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(328, 16)
        Me.ProgressBar.TabIndex = 54
        '
        'Status_txt
        '
        Me.Status_txt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Status_txt.Location = New System.Drawing.Point(340, 650)
        Me.Status_txt.Name = "Status_txt"
        Me.Status_txt.Size = New System.Drawing.Size(656, 20)
        Me.Status_txt.TabIndex = 55
        Me.Status_txt.Text = "Ready"
        '
        'StatusCodeRight_label
        '
        Me.StatusCodeRight_label.Location = New System.Drawing.Point(340, 676)
        Me.StatusCodeRight_label.Name = "StatusCodeRight_label"
        Me.StatusCodeRight_label.Size = New System.Drawing.Size(200, 18)
        Me.StatusCodeRight_label.TabIndex = 56
        Me.StatusCodeRight_label.Text = ""
        '
        'RunCodeStatusRight_label
        '
        Me.RunCodeStatusRight_label.Location = New System.Drawing.Point(544, 676)
        Me.RunCodeStatusRight_label.Name = "RunCodeStatusRight_label"
        Me.RunCodeStatusRight_label.Size = New System.Drawing.Size(200, 18)
        Me.RunCodeStatusRight_label.TabIndex = 57
        Me.RunCodeStatusRight_label.Text = ""
        '
        'TransportIdentifierRight_label
        '
        Me.TransportIdentifierRight_label.Location = New System.Drawing.Point(748, 676)
        Me.TransportIdentifierRight_label.Name = "TransportIdentifierRight_label"
        Me.TransportIdentifierRight_label.Size = New System.Drawing.Size(100, 18)
        Me.TransportIdentifierRight_label.TabIndex = 58
        Me.TransportIdentifierRight_label.Text = "Push"
        '
        'Mainscreen_tabcontrol
        '
        Me.Mainscreen_tabcontrol.Controls.Add(Me.UserEntryTab)
        Me.Mainscreen_tabcontrol.Controls.Add(Me.PowerPointViewerTab)
        Me.Mainscreen_tabcontrol.Controls.Add(Me.ImageBrowserTab)
        Me.Mainscreen_tabcontrol.Controls.Add(Me.WebBrowserTab)
        Me.Mainscreen_tabcontrol.Controls.Add(Me.ExternalCaptureTab)
        Me.Mainscreen_tabcontrol.Controls.Add(Me.WhiteboardTab)
        Me.Mainscreen_tabcontrol.Controls.Add(Me.CaptionerTab)
        Me.Mainscreen_tabcontrol.Controls.Add(Me.PreviewTab)
        Me.Mainscreen_tabcontrol.Controls.Add(Me.ChatTab)
        Me.Mainscreen_tabcontrol.Location = New System.Drawing.Point(340, 4)
        Me.Mainscreen_tabcontrol.Name = "Mainscreen_tabcontrol"
        Me.Mainscreen_tabcontrol.SelectedIndex = 0
        Me.Mainscreen_tabcontrol.Size = New System.Drawing.Size(656, 640)
        Me.Mainscreen_tabcontrol.TabIndex = 59
        '
        'UserEntryTab
        '
        Me.UserEntryTab.Controls.Add(Me.UserEntryPanel)
        Me.UserEntryTab.Location = New System.Drawing.Point(4, 22)
        Me.UserEntryTab.Name = "UserEntryTab"
        Me.UserEntryTab.Padding = New System.Windows.Forms.Padding(3)
        Me.UserEntryTab.Size = New System.Drawing.Size(648, 614)
        Me.UserEntryTab.TabIndex = 0
        Me.UserEntryTab.Text = "Settings"
        Me.UserEntryTab.UseVisualStyleBackColor = True
        '
        'PowerPointViewerTab
        '
        Me.PowerPointViewerTab.Controls.Add(Me.frmSS)
        Me.PowerPointViewerTab.Controls.Add(Me.PowerPoint_FileOpenGroupbox)
        Me.PowerPointViewerTab.Controls.Add(Me.pptPenMode)
        Me.PowerPointViewerTab.Controls.Add(Me.PPTAutocapture)
        Me.PowerPointViewerTab.Controls.Add(Me.PowerPoint_copy_btn)
        Me.PowerPointViewerTab.Controls.Add(Me.PowerPoint_ExportPresentation_btn)
        Me.PowerPointViewerTab.Controls.Add(Me.PowerPoint_SendSlide_btn)
        Me.PowerPointViewerTab.Controls.Add(Me.PowerPoint_LastSlide_btn)
        Me.PowerPointViewerTab.Controls.Add(Me.PowerPoint_NextSlide_btn)
        Me.PowerPointViewerTab.Controls.Add(Me.PowerPoint_PrevSlide_btn)
        Me.PowerPointViewerTab.Controls.Add(Me.PowerPointFirstSlide_btn)
        Me.PowerPointViewerTab.Controls.Add(Me.Powerpoint_OpenPresentation_btn)
        Me.PowerPointViewerTab.Controls.Add(Me.PowerPoint_LocatePres_btn)
        Me.PowerPointViewerTab.Location = New System.Drawing.Point(4, 22)
        Me.PowerPointViewerTab.Name = "PowerPointViewerTab"
        Me.PowerPointViewerTab.Padding = New System.Windows.Forms.Padding(3)
        Me.PowerPointViewerTab.Size = New System.Drawing.Size(648, 614)
        Me.PowerPointViewerTab.TabIndex = 1
        Me.PowerPointViewerTab.Text = "PowerPoint"
        Me.PowerPointViewerTab.UseVisualStyleBackColor = True
        '
        'ImageBrowserTab
        '
        Me.ImageBrowserTab.Controls.Add(Me.BrowsePic)
        Me.ImageBrowserTab.Controls.Add(Me.ImageBrowser_File1)
        Me.ImageBrowserTab.Controls.Add(Me.ImageBrowser_Dir1)
        Me.ImageBrowserTab.Controls.Add(Me.ImageBrowser_Drive1)
        Me.ImageBrowserTab.Controls.Add(Me.AutoMaticImageSlideCapture)
        Me.ImageBrowserTab.Controls.Add(Me.ImageBrowser_SendFile_btn)
        Me.ImageBrowserTab.Controls.Add(Me.ImageCopy_btn)
        Me.ImageBrowserTab.Controls.Add(Me.Image_Zoomin_button)
        Me.ImageBrowserTab.Controls.Add(Me.Zoom_100)
        Me.ImageBrowserTab.Controls.Add(Me.ImageFwd_btn)
        Me.ImageBrowserTab.Controls.Add(Me.ImageBack_btn)
        Me.ImageBrowserTab.Controls.Add(Me.ImageBrowser_ShowPPTFolder_btn)
        Me.ImageBrowserTab.Controls.Add(Me.MyDocuments_btn)
        Me.ImageBrowserTab.Controls.Add(Me.DesktopFolder)
        Me.ImageBrowserTab.Location = New System.Drawing.Point(4, 22)
        Me.ImageBrowserTab.Name = "ImageBrowserTab"
        Me.ImageBrowserTab.Padding = New System.Windows.Forms.Padding(3)
        Me.ImageBrowserTab.Size = New System.Drawing.Size(648, 614)
        Me.ImageBrowserTab.TabIndex = 2
        Me.ImageBrowserTab.Text = "Images"
        Me.ImageBrowserTab.UseVisualStyleBackColor = True
        '
        'WebBrowserTab
        '
        Me.WebBrowserTab.Controls.Add(Me.WebBrowser1)
        Me.WebBrowserTab.Controls.Add(Me.BrowserPicBox)
        Me.WebBrowserTab.Controls.Add(Me.Browser_URLBox)
        Me.WebBrowserTab.Controls.Add(Me.UrlLabel)
        Me.WebBrowserTab.Controls.Add(Me.Browser_SendImage_btn)
        Me.WebBrowserTab.Controls.Add(Me.Browser_Export_btn)
        Me.WebBrowserTab.Controls.Add(Me.WebBrowserCopy)
        Me.WebBrowserTab.Controls.Add(Me.WebBrowser_zoomout_btn)
        Me.WebBrowserTab.Controls.Add(Me.WebBrowserZoomIn_btn)
        Me.WebBrowserTab.Controls.Add(Me.Browser_refresh_btn)
        Me.WebBrowserTab.Controls.Add(Me.Browser_Home_btn)
        Me.WebBrowserTab.Controls.Add(Me.Browser_Forward_btn)
        Me.WebBrowserTab.Controls.Add(Me.Browser_Back_btn)
        Me.WebBrowserTab.Location = New System.Drawing.Point(4, 22)
        Me.WebBrowserTab.Name = "WebBrowserTab"
        Me.WebBrowserTab.Padding = New System.Windows.Forms.Padding(3)
        Me.WebBrowserTab.Size = New System.Drawing.Size(648, 614)
        Me.WebBrowserTab.TabIndex = 3
        Me.WebBrowserTab.Text = "Web Browser"
        Me.WebBrowserTab.UseVisualStyleBackColor = True
        '
        'ExternalCaptureTab
        '
        Me.ExternalCaptureTab.Controls.Add(Me.Panel3)
        Me.ExternalCaptureTab.Controls.Add(Me.ExternalAutoCapture_slider)
        Me.ExternalCaptureTab.Controls.Add(Me.ExternalAutomaticCapture_cbox)
        Me.ExternalCaptureTab.Controls.Add(Me.ExternalImageClipboardCopy_btn)
        Me.ExternalCaptureTab.Controls.Add(Me.btnsnapshot)
        Me.ExternalCaptureTab.Controls.Add(Me.Config_btn)
        Me.ExternalCaptureTab.Controls.Add(Me.ExternalPanic_btn)
        Me.ExternalCaptureTab.Controls.Add(Me.CloseExternalDevice_btn)
        Me.ExternalCaptureTab.Controls.Add(Me.ActivateExternalDevice_btn)
        Me.ExternalCaptureTab.Controls.Add(Me.ExternalCaptureDeviceList)
        Me.ExternalCaptureTab.Controls.Add(Me.ExcapSource_label)
        Me.ExternalCaptureTab.Location = New System.Drawing.Point(4, 22)
        Me.ExternalCaptureTab.Name = "ExternalCaptureTab"
        Me.ExternalCaptureTab.Padding = New System.Windows.Forms.Padding(3)
        Me.ExternalCaptureTab.Size = New System.Drawing.Size(648, 614)
        Me.ExternalCaptureTab.TabIndex = 4
        Me.ExternalCaptureTab.Text = "External Capture"
        Me.ExternalCaptureTab.UseVisualStyleBackColor = True
        '
        'WhiteboardTab
        '
        Me.WhiteboardTab.Controls.Add(Me.WhiteBoardTextFollow_label)
        Me.WhiteboardTab.Controls.Add(Me.whiteboard)
        Me.WhiteboardTab.Controls.Add(Me.Whiteboard_y_coord_label)
        Me.WhiteboardTab.Controls.Add(Me.Whiteboard_x_coord_label)
        Me.WhiteboardTab.Controls.Add(Me.Button4)
        Me.WhiteboardTab.Controls.Add(Me.WhiteBoardTextEntryBox_tbox)
        Me.WhiteboardTab.Controls.Add(Me.whiteboard_capture_button)
        Me.WhiteboardTab.Controls.Add(Me.WhiteBoard_PenWidth_slider)
        Me.WhiteboardTab.Controls.Add(Me.Whiteboard_fontsize_dropdown)
        Me.WhiteboardTab.Controls.Add(Me.WhiteBoard_FontSelector_btn)
        Me.WhiteboardTab.Controls.Add(Me.whiteboard_colorbox)
        Me.WhiteboardTab.Controls.Add(Me.Whiteboard_colorpicker_btn)
        Me.WhiteboardTab.Controls.Add(Me.whiteboard_white_btn)
        Me.WhiteboardTab.Controls.Add(Me.whiteboard_blue_btn)
        Me.WhiteboardTab.Controls.Add(Me.whiteboard_green_btn)
        Me.WhiteboardTab.Controls.Add(Me.whiteboard_red_btn)
        Me.WhiteboardTab.Controls.Add(Me.whiteboard_black_btn)
        Me.WhiteboardTab.Controls.Add(Me.whiteboard_saveas_btn)
        Me.WhiteboardTab.Controls.Add(Me.whiteboard_paste)
        Me.WhiteboardTab.Controls.Add(Me.whiteboard_open_btn)
        Me.WhiteboardTab.Controls.Add(Me.Whitebord_new)
        Me.WhiteboardTab.Controls.Add(Me.whiteboard_erase_btn)
        Me.WhiteboardTab.Controls.Add(Me.Whiteboard_text_btn)
        Me.WhiteboardTab.Controls.Add(Me.Whiteboard_circle_button)
        Me.WhiteboardTab.Controls.Add(Me.Whiteboard_Box_btn)
        Me.WhiteboardTab.Controls.Add(Me.WhiteBoard_line_btn)
        Me.WhiteboardTab.Controls.Add(Me.Whiteboard_draw_btn)
        Me.WhiteboardTab.Location = New System.Drawing.Point(4, 22)
        Me.WhiteboardTab.Name = "WhiteboardTab"
        Me.WhiteboardTab.Padding = New System.Windows.Forms.Padding(3)
        Me.WhiteboardTab.Size = New System.Drawing.Size(648, 614)
        Me.WhiteboardTab.TabIndex = 5
        Me.WhiteboardTab.Text = "Whiteboard"
        Me.WhiteboardTab.UseVisualStyleBackColor = True
        '
        'CaptionerTab
        '
        Me.CaptionerTab.Controls.Add(Me.CaptionWebBrowser)
        Me.CaptionerTab.Controls.Add(Me.CaptionDivider_panel)
        Me.CaptionerTab.Controls.Add(Me.CaptionerTextBox)
        Me.CaptionerTab.Controls.Add(Me.Panel5)
        Me.CaptionerTab.Location = New System.Drawing.Point(4, 22)
        Me.CaptionerTab.Name = "CaptionerTab"
        Me.CaptionerTab.Padding = New System.Windows.Forms.Padding(3)
        Me.CaptionerTab.Size = New System.Drawing.Size(648, 614)
        Me.CaptionerTab.TabIndex = 6
        Me.CaptionerTab.Text = "Captioner"
        Me.CaptionerTab.UseVisualStyleBackColor = True
        '
        'PreviewTab
        '
        Me.PreviewTab.Controls.Add(Me.PreviewPictureBox)
        Me.PreviewTab.Controls.Add(Me.PreviewLabel)
        Me.PreviewTab.Controls.Add(Me.Player)
        Me.PreviewTab.Controls.Add(Me.PreviewDirListBox1)
        Me.PreviewTab.Controls.Add(Me.PreviewDriveListBox1)
        Me.PreviewTab.Controls.Add(Me.Panel4)
        Me.PreviewTab.Location = New System.Drawing.Point(4, 22)
        Me.PreviewTab.Name = "PreviewTab"
        Me.PreviewTab.Padding = New System.Windows.Forms.Padding(3)
        Me.PreviewTab.Size = New System.Drawing.Size(648, 614)
        Me.PreviewTab.TabIndex = 7
        Me.PreviewTab.Text = "View/Upload"
        Me.PreviewTab.UseVisualStyleBackColor = True
        '
        'ChatTab
        '
        Me.ChatTab.Controls.Add(Me.ChatBrowser)
        Me.ChatTab.Controls.Add(Me.ChatBrowserPic)
        Me.ChatTab.Controls.Add(Me.ChatURL_textbox)
        Me.ChatTab.Controls.Add(Me.ChatSendImage_btn)
        Me.ChatTab.Controls.Add(Me.ChatinBrowser_btn)
        Me.ChatTab.Controls.Add(Me.CopyClipboard_btn)
        Me.ChatTab.Controls.Add(Me.ChatRefresh_btn)
        Me.ChatTab.Location = New System.Drawing.Point(4, 22)
        Me.ChatTab.Name = "ChatTab"
        Me.ChatTab.Padding = New System.Windows.Forms.Padding(3)
        Me.ChatTab.Size = New System.Drawing.Size(648, 614)
        Me.ChatTab.TabIndex = 8
        Me.ChatTab.Text = "Chat"
        Me.ChatTab.UseVisualStyleBackColor = True
        '
        'UserEntryPanel
        '
        Me.UserEntryPanel.Controls.Add(Me.Register_btn)
        Me.UserEntryPanel.Controls.Add(Me.SaveProfile_btn)
        Me.UserEntryPanel.Controls.Add(Me.OpenUserProfile_btn)
        Me.UserEntryPanel.Controls.Add(Me.Configuration)
        Me.UserEntryPanel.Controls.Add(Me.SaveSettings_btn)
        Me.UserEntryPanel.Controls.Add(Me.sUserInfoMainTab)
        Me.UserEntryPanel.Location = New System.Drawing.Point(3, 3)
        Me.UserEntryPanel.Name = "UserEntryPanel"
        Me.UserEntryPanel.Size = New System.Drawing.Size(642, 608)
        Me.UserEntryPanel.TabIndex = 0
        '
        'sUserInfoMainTab
        '
        Me.sUserInfoMainTab.Controls.Add(Me.sUserInfoTab)
        Me.sUserInfoMainTab.Controls.Add(Me.sDeviceTab)
        Me.sUserInfoMainTab.Location = New System.Drawing.Point(4, 4)
        Me.sUserInfoMainTab.Name = "sUserInfoMainTab"
        Me.sUserInfoMainTab.SelectedIndex = 0
        Me.sUserInfoMainTab.Size = New System.Drawing.Size(634, 420)
        Me.sUserInfoMainTab.TabIndex = 0
        '
        'sUserInfoTab
        '
        Me.sUserInfoTab.Controls.Add(Me.adaptercombo)
        Me.sUserInfoTab.Controls.Add(Me.LiveWebcastNo_rb)
        Me.sUserInfoTab.Controls.Add(Me.LiveWebcastYes_rb)
        Me.sUserInfoTab.Controls.Add(Me.TargetAudienceDropList)
        Me.sUserInfoTab.Controls.Add(Me.Label1)
        Me.sUserInfoTab.Controls.Add(Me.EmailAddress_tbox)
        Me.sUserInfoTab.Controls.Add(Me.EmailAddress_label)
        Me.sUserInfoTab.Controls.Add(Me.WebcastFolder_tbox)
        Me.sUserInfoTab.Controls.Add(Me.WebcastFolder_label)
        Me.sUserInfoTab.Controls.Add(Me.UserName_tbox)
        Me.sUserInfoTab.Controls.Add(Me.UserName_label)
        Me.sUserInfoTab.Controls.Add(Me.WebcastTitle_tbox)
        Me.sUserInfoTab.Controls.Add(Me.WebcastTitle_label)
        Me.sUserInfoTab.Controls.Add(Me.PresenterName_tbox)
        Me.sUserInfoTab.Controls.Add(Me.PresenterName_label)
        Me.sUserInfoTab.Location = New System.Drawing.Point(4, 22)
        Me.sUserInfoTab.Name = "sUserInfoTab"
        Me.sUserInfoTab.Padding = New System.Windows.Forms.Padding(3)
        Me.sUserInfoTab.Size = New System.Drawing.Size(626, 394)
        Me.sUserInfoTab.TabIndex = 0
        Me.sUserInfoTab.Text = "User Information"
        Me.sUserInfoTab.UseVisualStyleBackColor = True
        '
        'sDeviceTab
        '
        Me.sDeviceTab.Controls.Add(Me.DevicesPanel)
        Me.sDeviceTab.Location = New System.Drawing.Point(4, 22)
        Me.sDeviceTab.Name = "sDeviceTab"
        Me.sDeviceTab.Padding = New System.Windows.Forms.Padding(3)
        Me.sDeviceTab.Size = New System.Drawing.Size(626, 394)
        Me.sDeviceTab.TabIndex = 1
        Me.sDeviceTab.Text = "Devices"
        Me.sDeviceTab.UseVisualStyleBackColor = True
        '
        'PresenterName_label
        '
        Me.PresenterName_label.Location = New System.Drawing.Point(12, 17)
        Me.PresenterName_label.Name = "PresenterName_label"
        Me.PresenterName_label.Size = New System.Drawing.Size(150, 18)
        Me.PresenterName_label.TabIndex = 0
        Me.PresenterName_label.Text = "Presenter Name"
        '
        'PresenterName_tbox
        '
        Me.PresenterName_tbox.Location = New System.Drawing.Point(168, 14)
        Me.PresenterName_tbox.Name = "PresenterName_tbox"
        Me.PresenterName_tbox.Size = New System.Drawing.Size(320, 20)
        Me.PresenterName_tbox.TabIndex = 1
        '
        'WebcastTitle_label
        '
        Me.WebcastTitle_label.Location = New System.Drawing.Point(12, 47)
        Me.WebcastTitle_label.Name = "WebcastTitle_label"
        Me.WebcastTitle_label.Size = New System.Drawing.Size(150, 18)
        Me.WebcastTitle_label.TabIndex = 2
        Me.WebcastTitle_label.Text = "Webcast Title"
        '
        'WebcastTitle_tbox
        '
        Me.WebcastTitle_tbox.Location = New System.Drawing.Point(168, 44)
        Me.WebcastTitle_tbox.Name = "WebcastTitle_tbox"
        Me.WebcastTitle_tbox.Size = New System.Drawing.Size(320, 20)
        Me.WebcastTitle_tbox.TabIndex = 3
        '
        'UserName_label
        '
        Me.UserName_label.Location = New System.Drawing.Point(12, 77)
        Me.UserName_label.Name = "UserName_label"
        Me.UserName_label.Size = New System.Drawing.Size(150, 18)
        Me.UserName_label.TabIndex = 4
        Me.UserName_label.Text = "Username"
        '
        'UserName_tbox
        '
        Me.UserName_tbox.Location = New System.Drawing.Point(168, 74)
        Me.UserName_tbox.Name = "UserName_tbox"
        Me.UserName_tbox.Size = New System.Drawing.Size(320, 20)
        Me.UserName_tbox.TabIndex = 5
        '
        'WebcastFolder_label
        '
        Me.WebcastFolder_label.Location = New System.Drawing.Point(12, 107)
        Me.WebcastFolder_label.Name = "WebcastFolder_label"
        Me.WebcastFolder_label.Size = New System.Drawing.Size(150, 18)
        Me.WebcastFolder_label.TabIndex = 6
        Me.WebcastFolder_label.Text = "Webcast Folder"
        '
        'WebcastFolder_tbox
        '
        Me.WebcastFolder_tbox.Location = New System.Drawing.Point(168, 104)
        Me.WebcastFolder_tbox.Name = "WebcastFolder_tbox"
        Me.WebcastFolder_tbox.Size = New System.Drawing.Size(320, 20)
        Me.WebcastFolder_tbox.TabIndex = 7
        '
        'EmailAddress_label
        '
        Me.EmailAddress_label.Location = New System.Drawing.Point(12, 137)
        Me.EmailAddress_label.Name = "EmailAddress_label"
        Me.EmailAddress_label.Size = New System.Drawing.Size(150, 18)
        Me.EmailAddress_label.TabIndex = 8
        Me.EmailAddress_label.Text = "E-mail Address"
        '
        'EmailAddress_tbox
        '
        Me.EmailAddress_tbox.Location = New System.Drawing.Point(168, 134)
        Me.EmailAddress_tbox.Name = "EmailAddress_tbox"
        Me.EmailAddress_tbox.Size = New System.Drawing.Size(320, 20)
        Me.EmailAddress_tbox.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 167)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 18)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Target Audience Profile"
        '
        'TargetAudienceDropList
        '
        Me.TargetAudienceDropList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TargetAudienceDropList.FormattingEnabled = True
        Me.TargetAudienceDropList.Location = New System.Drawing.Point(168, 164)
        Me.TargetAudienceDropList.Name = "TargetAudienceDropList"
        Me.TargetAudienceDropList.Size = New System.Drawing.Size(320, 21)
        Me.TargetAudienceDropList.TabIndex = 11
        '
        'LiveWebcastYes_rb
        '
        Me.LiveWebcastYes_rb.AutoSize = True
        Me.LiveWebcastYes_rb.Location = New System.Drawing.Point(168, 198)
        Me.LiveWebcastYes_rb.Name = "LiveWebcastYes_rb"
        Me.LiveWebcastYes_rb.Size = New System.Drawing.Size(150, 22)
        Me.LiveWebcastYes_rb.TabIndex = 12
        Me.LiveWebcastYes_rb.Text = "Live Webcast"
        Me.LiveWebcastYes_rb.UseVisualStyleBackColor = True
        '
        'LiveWebcastNo_rb
        '
        Me.LiveWebcastNo_rb.AutoSize = True
        Me.LiveWebcastNo_rb.Checked = True
        Me.LiveWebcastNo_rb.Location = New System.Drawing.Point(330, 198)
        Me.LiveWebcastNo_rb.Name = "LiveWebcastNo_rb"
        Me.LiveWebcastNo_rb.Size = New System.Drawing.Size(150, 22)
        Me.LiveWebcastNo_rb.TabIndex = 13
        Me.LiveWebcastNo_rb.Text = "Record Only"
        Me.LiveWebcastNo_rb.UseVisualStyleBackColor = True
        '
        'adaptercombo
        '
        Me.adaptercombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.adaptercombo.FormattingEnabled = True
        Me.adaptercombo.Location = New System.Drawing.Point(168, 228)
        Me.adaptercombo.Name = "adaptercombo"
        Me.adaptercombo.Size = New System.Drawing.Size(320, 21)
        Me.adaptercombo.TabIndex = 14
        '
        'SaveSettings_btn
        '
        Me.SaveSettings_btn.Location = New System.Drawing.Point(4, 432)
        Me.SaveSettings_btn.Name = "SaveSettings_btn"
        Me.SaveSettings_btn.Size = New System.Drawing.Size(120, 30)
        Me.SaveSettings_btn.TabIndex = 1
        Me.SaveSettings_btn.Text = "Save Settings"
        Me.SaveSettings_btn.UseVisualStyleBackColor = True
        '
        'Configuration
        '
        Me.Configuration.Location = New System.Drawing.Point(128, 432)
        Me.Configuration.Name = "Configuration"
        Me.Configuration.Size = New System.Drawing.Size(120, 30)
        Me.Configuration.TabIndex = 2
        Me.Configuration.Text = "Configuration"
        Me.Configuration.UseVisualStyleBackColor = True
        '
        'OpenUserProfile_btn
        '
        Me.OpenUserProfile_btn.Location = New System.Drawing.Point(252, 432)
        Me.OpenUserProfile_btn.Name = "OpenUserProfile_btn"
        Me.OpenUserProfile_btn.Size = New System.Drawing.Size(120, 30)
        Me.OpenUserProfile_btn.TabIndex = 3
        Me.OpenUserProfile_btn.Text = "Open Profile"
        Me.OpenUserProfile_btn.UseVisualStyleBackColor = True
        '
        'SaveProfile_btn
        '
        Me.SaveProfile_btn.Location = New System.Drawing.Point(376, 432)
        Me.SaveProfile_btn.Name = "SaveProfile_btn"
        Me.SaveProfile_btn.Size = New System.Drawing.Size(120, 30)
        Me.SaveProfile_btn.TabIndex = 4
        Me.SaveProfile_btn.Text = "Save Profile"
        Me.SaveProfile_btn.UseVisualStyleBackColor = True
        '
        'Register_btn
        '
        Me.Register_btn.Location = New System.Drawing.Point(500, 432)
        Me.Register_btn.Name = "Register_btn"
        Me.Register_btn.Size = New System.Drawing.Size(120, 30)
        Me.Register_btn.TabIndex = 5
        Me.Register_btn.Text = "Register"
        Me.Register_btn.UseVisualStyleBackColor = True
        '
        'DevicesPanel
        '
        Me.DevicesPanel.Controls.Add(Me.Panel2)
        Me.DevicesPanel.Controls.Add(Me.ListBox2)
        Me.DevicesPanel.Controls.Add(Me.CameraAsAudioSource_No_Cbox)
        Me.DevicesPanel.Controls.Add(Me.CameraAsAudioSource_Yes_Cbox)
        Me.DevicesPanel.Controls.Add(Me.VerfiySCaudiomixer_btn)
        Me.DevicesPanel.Controls.Add(Me.RefreshDev)
        Me.DevicesPanel.Controls.Add(Me.cboExternalCaptureDevices)
        Me.DevicesPanel.Controls.Add(Me.ExternalDevice_label)
        Me.DevicesPanel.Controls.Add(Me.cboAudioInputPins)
        Me.DevicesPanel.Controls.Add(Me.AudioInput_label)
        Me.DevicesPanel.Controls.Add(Me.cboAudioSource1)
        Me.DevicesPanel.Controls.Add(Me.AudioDevice_label)
        Me.DevicesPanel.Controls.Add(Me.cboVideoSource1)
        Me.DevicesPanel.Controls.Add(Me.VideoDevice_label)
        Me.DevicesPanel.Location = New System.Drawing.Point(3, 3)
        Me.DevicesPanel.Name = "DevicesPanel"
        Me.DevicesPanel.Size = New System.Drawing.Size(620, 388)
        Me.DevicesPanel.TabIndex = 0
        '
        'VideoDevice_label
        '
        Me.VideoDevice_label.Location = New System.Drawing.Point(8, 13)
        Me.VideoDevice_label.Name = "VideoDevice_label"
        Me.VideoDevice_label.Size = New System.Drawing.Size(130, 18)
        Me.VideoDevice_label.TabIndex = 0
        Me.VideoDevice_label.Text = "Video Device"
        '
        'cboVideoSource1
        '
        Me.cboVideoSource1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVideoSource1.FormattingEnabled = True
        Me.cboVideoSource1.Location = New System.Drawing.Point(144, 10)
        Me.cboVideoSource1.Name = "cboVideoSource1"
        Me.cboVideoSource1.Size = New System.Drawing.Size(340, 21)
        Me.cboVideoSource1.TabIndex = 1
        '
        'AudioDevice_label
        '
        Me.AudioDevice_label.Location = New System.Drawing.Point(8, 43)
        Me.AudioDevice_label.Name = "AudioDevice_label"
        Me.AudioDevice_label.Size = New System.Drawing.Size(130, 18)
        Me.AudioDevice_label.TabIndex = 2
        Me.AudioDevice_label.Text = "Audio Device"
        '
        'cboAudioSource1
        '
        Me.cboAudioSource1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAudioSource1.FormattingEnabled = True
        Me.cboAudioSource1.Location = New System.Drawing.Point(144, 40)
        Me.cboAudioSource1.Name = "cboAudioSource1"
        Me.cboAudioSource1.Size = New System.Drawing.Size(340, 21)
        Me.cboAudioSource1.TabIndex = 3
        '
        'AudioInput_label
        '
        Me.AudioInput_label.Location = New System.Drawing.Point(8, 73)
        Me.AudioInput_label.Name = "AudioInput_label"
        Me.AudioInput_label.Size = New System.Drawing.Size(130, 18)
        Me.AudioInput_label.TabIndex = 4
        Me.AudioInput_label.Text = "Audio Input Line"
        '
        'cboAudioInputPins
        '
        Me.cboAudioInputPins.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAudioInputPins.FormattingEnabled = True
        Me.cboAudioInputPins.Location = New System.Drawing.Point(144, 70)
        Me.cboAudioInputPins.Name = "cboAudioInputPins"
        Me.cboAudioInputPins.Size = New System.Drawing.Size(340, 21)
        Me.cboAudioInputPins.TabIndex = 5
        '
        'ExternalDevice_label
        '
        Me.ExternalDevice_label.Location = New System.Drawing.Point(8, 103)
        Me.ExternalDevice_label.Name = "ExternalDevice_label"
        Me.ExternalDevice_label.Size = New System.Drawing.Size(130, 18)
        Me.ExternalDevice_label.TabIndex = 6
        Me.ExternalDevice_label.Text = "External Device"
        '
        'cboExternalCaptureDevices
        '
        Me.cboExternalCaptureDevices.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboExternalCaptureDevices.FormattingEnabled = True
        Me.cboExternalCaptureDevices.Location = New System.Drawing.Point(144, 100)
        Me.cboExternalCaptureDevices.Name = "cboExternalCaptureDevices"
        Me.cboExternalCaptureDevices.Size = New System.Drawing.Size(340, 21)
        Me.cboExternalCaptureDevices.TabIndex = 7
        '
        'RefreshDev
        '
        Me.RefreshDev.Location = New System.Drawing.Point(4, 130)
        Me.RefreshDev.Name = "RefreshDev"
        Me.RefreshDev.Size = New System.Drawing.Size(120, 26)
        Me.RefreshDev.TabIndex = 8
        Me.RefreshDev.Text = "Refresh Devices"
        Me.RefreshDev.UseVisualStyleBackColor = True
        '
        'VerfiySCaudiomixer_btn
        '
        Me.VerfiySCaudiomixer_btn.Location = New System.Drawing.Point(128, 130)
        Me.VerfiySCaudiomixer_btn.Name = "VerfiySCaudiomixer_btn"
        Me.VerfiySCaudiomixer_btn.Size = New System.Drawing.Size(120, 26)
        Me.VerfiySCaudiomixer_btn.TabIndex = 9
        Me.VerfiySCaudiomixer_btn.Text = "Audio Mixer"
        Me.VerfiySCaudiomixer_btn.UseVisualStyleBackColor = True
        '
        'CameraAsAudioSource_Yes_Cbox
        '
        Me.CameraAsAudioSource_Yes_Cbox.AutoSize = True
        Me.CameraAsAudioSource_Yes_Cbox.Location = New System.Drawing.Point(8, 162)
        Me.CameraAsAudioSource_Yes_Cbox.Name = "CameraAsAudioSource_Yes_Cbox"
        Me.CameraAsAudioSource_Yes_Cbox.Size = New System.Drawing.Size(240, 22)
        Me.CameraAsAudioSource_Yes_Cbox.TabIndex = 10
        Me.CameraAsAudioSource_Yes_Cbox.Text = "Camera is the audio source"
        Me.CameraAsAudioSource_Yes_Cbox.UseVisualStyleBackColor = True
        '
        'CameraAsAudioSource_No_Cbox
        '
        Me.CameraAsAudioSource_No_Cbox.AutoSize = True
        Me.CameraAsAudioSource_No_Cbox.Checked = True
        Me.CameraAsAudioSource_No_Cbox.Location = New System.Drawing.Point(256, 162)
        Me.CameraAsAudioSource_No_Cbox.Name = "CameraAsAudioSource_No_Cbox"
        Me.CameraAsAudioSource_No_Cbox.Size = New System.Drawing.Size(240, 22)
        Me.CameraAsAudioSource_No_Cbox.TabIndex = 11
        Me.CameraAsAudioSource_No_Cbox.Text = "Separate audio device"
        Me.CameraAsAudioSource_No_Cbox.UseVisualStyleBackColor = True
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.Location = New System.Drawing.Point(8, 192)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(200, 82)
        Me.ListBox2.TabIndex = 12
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.RadioButton2)
        Me.Panel2.Controls.Add(Me.RadioButton1)
        Me.Panel2.Controls.Add(Me.Button3)
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.TextBox5)
        Me.Panel2.Controls.Add(Me.TextBox4)
        Me.Panel2.Controls.Add(Me.TextBox3)
        Me.Panel2.Controls.Add(Me.TextBox2)
        Me.Panel2.Controls.Add(Me.TextBox1)
        Me.Panel2.Controls.Add(Me.ComboBox3)
        Me.Panel2.Controls.Add(Me.ComboBox2)
        Me.Panel2.Controls.Add(Me.ComboBox1)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(216, 192)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(396, 150)
        Me.Panel2.TabIndex = 13
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(4, 4)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(126, 21)
        Me.ComboBox1.TabIndex = 0
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(134, 4)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(126, 21)
        Me.ComboBox2.TabIndex = 1
        '
        'ComboBox3
        '
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(264, 4)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(126, 21)
        Me.ComboBox3.TabIndex = 2
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(4, 30)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(126, 20)
        Me.TextBox1.TabIndex = 3
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(134, 30)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(126, 20)
        Me.TextBox2.TabIndex = 4
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(264, 30)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(126, 20)
        Me.TextBox3.TabIndex = 5
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(4, 54)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(126, 20)
        Me.TextBox4.TabIndex = 6
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(134, 54)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(126, 20)
        Me.TextBox5.TabIndex = 7
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(4, 78)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(126, 26)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(134, 78)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(126, 26)
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(264, 78)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(126, 26)
        Me.Button3.TabIndex = 10
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(4, 110)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(126, 22)
        Me.RadioButton1.TabIndex = 11
        Me.RadioButton1.Text = "RadioButton1"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(134, 110)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(126, 22)
        Me.RadioButton2.TabIndex = 12
        Me.RadioButton2.Text = "RadioButton2"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'PowerPoint_LocatePres_btn
        '
        Me.PowerPoint_LocatePres_btn.Location = New System.Drawing.Point(4, 4)
        Me.PowerPoint_LocatePres_btn.Name = "PowerPoint_LocatePres_btn"
        Me.PowerPoint_LocatePres_btn.Size = New System.Drawing.Size(70, 30)
        Me.PowerPoint_LocatePres_btn.TabIndex = 0
        Me.PowerPoint_LocatePres_btn.Text = "Browse"
        Me.PowerPoint_LocatePres_btn.UseVisualStyleBackColor = True
        '
        'Powerpoint_OpenPresentation_btn
        '
        Me.Powerpoint_OpenPresentation_btn.Location = New System.Drawing.Point(78, 4)
        Me.Powerpoint_OpenPresentation_btn.Name = "Powerpoint_OpenPresentation_btn"
        Me.Powerpoint_OpenPresentation_btn.Size = New System.Drawing.Size(70, 30)
        Me.Powerpoint_OpenPresentation_btn.TabIndex = 1
        Me.Powerpoint_OpenPresentation_btn.Text = "Open"
        Me.Powerpoint_OpenPresentation_btn.UseVisualStyleBackColor = True
        '
        'PowerPointFirstSlide_btn
        '
        Me.PowerPointFirstSlide_btn.Location = New System.Drawing.Point(152, 4)
        Me.PowerPointFirstSlide_btn.Name = "PowerPointFirstSlide_btn"
        Me.PowerPointFirstSlide_btn.Size = New System.Drawing.Size(44, 30)
        Me.PowerPointFirstSlide_btn.TabIndex = 2
        Me.PowerPointFirstSlide_btn.Text = "|<"
        Me.PowerPointFirstSlide_btn.UseVisualStyleBackColor = True
        '
        'PowerPoint_PrevSlide_btn
        '
        Me.PowerPoint_PrevSlide_btn.Location = New System.Drawing.Point(200, 4)
        Me.PowerPoint_PrevSlide_btn.Name = "PowerPoint_PrevSlide_btn"
        Me.PowerPoint_PrevSlide_btn.Size = New System.Drawing.Size(44, 30)
        Me.PowerPoint_PrevSlide_btn.TabIndex = 3
        Me.PowerPoint_PrevSlide_btn.Text = "<"
        Me.PowerPoint_PrevSlide_btn.UseVisualStyleBackColor = True
        '
        'PowerPoint_NextSlide_btn
        '
        Me.PowerPoint_NextSlide_btn.Location = New System.Drawing.Point(248, 4)
        Me.PowerPoint_NextSlide_btn.Name = "PowerPoint_NextSlide_btn"
        Me.PowerPoint_NextSlide_btn.Size = New System.Drawing.Size(44, 30)
        Me.PowerPoint_NextSlide_btn.TabIndex = 4
        Me.PowerPoint_NextSlide_btn.Text = ">"
        Me.PowerPoint_NextSlide_btn.UseVisualStyleBackColor = True
        '
        'PowerPoint_LastSlide_btn
        '
        Me.PowerPoint_LastSlide_btn.Location = New System.Drawing.Point(296, 4)
        Me.PowerPoint_LastSlide_btn.Name = "PowerPoint_LastSlide_btn"
        Me.PowerPoint_LastSlide_btn.Size = New System.Drawing.Size(44, 30)
        Me.PowerPoint_LastSlide_btn.TabIndex = 5
        Me.PowerPoint_LastSlide_btn.Text = ">|"
        Me.PowerPoint_LastSlide_btn.UseVisualStyleBackColor = True
        '
        'PowerPoint_SendSlide_btn
        '
        Me.PowerPoint_SendSlide_btn.Location = New System.Drawing.Point(344, 4)
        Me.PowerPoint_SendSlide_btn.Name = "PowerPoint_SendSlide_btn"
        Me.PowerPoint_SendSlide_btn.Size = New System.Drawing.Size(90, 30)
        Me.PowerPoint_SendSlide_btn.TabIndex = 6
        Me.PowerPoint_SendSlide_btn.Text = "Send Slide"
        Me.PowerPoint_SendSlide_btn.UseVisualStyleBackColor = True
        '
        'PowerPoint_ExportPresentation_btn
        '
        Me.PowerPoint_ExportPresentation_btn.Location = New System.Drawing.Point(438, 4)
        Me.PowerPoint_ExportPresentation_btn.Name = "PowerPoint_ExportPresentation_btn"
        Me.PowerPoint_ExportPresentation_btn.Size = New System.Drawing.Size(100, 30)
        Me.PowerPoint_ExportPresentation_btn.TabIndex = 7
        Me.PowerPoint_ExportPresentation_btn.Text = "Export Slides"
        Me.PowerPoint_ExportPresentation_btn.UseVisualStyleBackColor = True
        '
        'PowerPoint_copy_btn
        '
        Me.PowerPoint_copy_btn.Location = New System.Drawing.Point(542, 4)
        Me.PowerPoint_copy_btn.Name = "PowerPoint_copy_btn"
        Me.PowerPoint_copy_btn.Size = New System.Drawing.Size(80, 30)
        Me.PowerPoint_copy_btn.TabIndex = 8
        Me.PowerPoint_copy_btn.Text = "Copy"
        Me.PowerPoint_copy_btn.UseVisualStyleBackColor = True
        '
        'PPTAutocapture
        '
        Me.PPTAutocapture.AutoSize = True
        Me.PPTAutocapture.Location = New System.Drawing.Point(4, 42)
        Me.PPTAutocapture.Name = "PPTAutocapture"
        Me.PPTAutocapture.Size = New System.Drawing.Size(200, 22)
        Me.PPTAutocapture.TabIndex = 9
        Me.PPTAutocapture.Text = "Automatic slide capture"
        Me.PPTAutocapture.UseVisualStyleBackColor = True
        '
        'pptPenMode
        '
        Me.pptPenMode.AutoSize = True
        Me.pptPenMode.Location = New System.Drawing.Point(210, 42)
        Me.pptPenMode.Name = "pptPenMode"
        Me.pptPenMode.Size = New System.Drawing.Size(150, 22)
        Me.pptPenMode.TabIndex = 10
        Me.pptPenMode.Text = "Pen mode"
        Me.pptPenMode.UseVisualStyleBackColor = True
        '
        'PowerPoint_FileOpenGroupbox
        '
        Me.PowerPoint_FileOpenGroupbox.Controls.Add(Me.PowerPointDropBox)
        Me.PowerPoint_FileOpenGroupbox.Controls.Add(Me.PowerPoint_File1)
        Me.PowerPoint_FileOpenGroupbox.Controls.Add(Me.PowerPoint_Dir1)
        Me.PowerPoint_FileOpenGroupbox.Controls.Add(Me.PowerPoint_Drive1)
        Me.PowerPoint_FileOpenGroupbox.Controls.Add(Me.RefreshPPTFileBrowser_btn)
        Me.PowerPoint_FileOpenGroupbox.Controls.Add(Me.PowerPnt_myDocs_btn)
        Me.PowerPoint_FileOpenGroupbox.Controls.Add(Me.PowerPnt_Desktop_btn)
        Me.PowerPoint_FileOpenGroupbox.Location = New System.Drawing.Point(4, 96)
        Me.PowerPoint_FileOpenGroupbox.Name = "PowerPoint_FileOpenGroupbox"
        Me.PowerPoint_FileOpenGroupbox.Size = New System.Drawing.Size(640, 480)
        Me.PowerPoint_FileOpenGroupbox.TabIndex = 11
        Me.PowerPoint_FileOpenGroupbox.Text = "Open a Presentation"
        '
        'PowerPnt_Desktop_btn
        '
        Me.PowerPnt_Desktop_btn.Location = New System.Drawing.Point(8, 20)
        Me.PowerPnt_Desktop_btn.Name = "PowerPnt_Desktop_btn"
        Me.PowerPnt_Desktop_btn.Size = New System.Drawing.Size(100, 26)
        Me.PowerPnt_Desktop_btn.TabIndex = 0
        Me.PowerPnt_Desktop_btn.Text = "Desktop"
        Me.PowerPnt_Desktop_btn.UseVisualStyleBackColor = True
        '
        'PowerPnt_myDocs_btn
        '
        Me.PowerPnt_myDocs_btn.Location = New System.Drawing.Point(112, 20)
        Me.PowerPnt_myDocs_btn.Name = "PowerPnt_myDocs_btn"
        Me.PowerPnt_myDocs_btn.Size = New System.Drawing.Size(100, 26)
        Me.PowerPnt_myDocs_btn.TabIndex = 1
        Me.PowerPnt_myDocs_btn.Text = "My Documents"
        Me.PowerPnt_myDocs_btn.UseVisualStyleBackColor = True
        '
        'RefreshPPTFileBrowser_btn
        '
        Me.RefreshPPTFileBrowser_btn.Location = New System.Drawing.Point(216, 20)
        Me.RefreshPPTFileBrowser_btn.Name = "RefreshPPTFileBrowser_btn"
        Me.RefreshPPTFileBrowser_btn.Size = New System.Drawing.Size(100, 26)
        Me.RefreshPPTFileBrowser_btn.TabIndex = 2
        Me.RefreshPPTFileBrowser_btn.Text = "Refresh"
        Me.RefreshPPTFileBrowser_btn.UseVisualStyleBackColor = True
        '
        'PowerPoint_Drive1
        '
        Me.PowerPoint_Drive1.Location = New System.Drawing.Point(8, 52)
        Me.PowerPoint_Drive1.Name = "PowerPoint_Drive1"
        Me.PowerPoint_Drive1.Size = New System.Drawing.Size(300, 21)
        Me.PowerPoint_Drive1.TabIndex = 3
        '
        'PowerPoint_Dir1
        '
        Me.PowerPoint_Dir1.Location = New System.Drawing.Point(8, 78)
        Me.PowerPoint_Dir1.Name = "PowerPoint_Dir1"
        Me.PowerPoint_Dir1.Size = New System.Drawing.Size(300, 394)
        Me.PowerPoint_Dir1.TabIndex = 4
        '
        'PowerPoint_File1
        '
        Me.PowerPoint_File1.Location = New System.Drawing.Point(316, 52)
        Me.PowerPoint_File1.Name = "PowerPoint_File1"
        Me.PowerPoint_File1.Pattern = "*.ppt;*.pptx"
        Me.PowerPoint_File1.Size = New System.Drawing.Size(316, 300)
        Me.PowerPoint_File1.TabIndex = 5
        '
        'PowerPointDropBox
        '
        Me.PowerPointDropBox.Controls.Add(Me.PowerPointDropBox_label)
        Me.PowerPointDropBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PowerPointDropBox.Location = New System.Drawing.Point(316, 360)
        Me.PowerPointDropBox.Name = "PowerPointDropBox"
        Me.PowerPointDropBox.Size = New System.Drawing.Size(316, 112)
        Me.PowerPointDropBox.TabIndex = 6
        '
        'PowerPointDropBox_label
        '
        Me.PowerPointDropBox_label.Dock = System.Windows.Forms.DockStyle.Top
        Me.PowerPointDropBox_label.Name = "PowerPointDropBox_label"
        Me.PowerPointDropBox_label.Size = New System.Drawing.Size(314, 24)
        Me.PowerPointDropBox_label.TabIndex = 0
        Me.PowerPointDropBox_label.Text = "Drop a presentation here"
        Me.PowerPointDropBox_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmSS
        '
        Me.frmSS.Location = New System.Drawing.Point(4, 96)
        Me.frmSS.Name = "frmSS"
        Me.frmSS.Size = New System.Drawing.Size(640, 480)
        Me.frmSS.TabIndex = 12
        Me.frmSS.Text = ""
        Me.frmSS.Visible = False
        '
        'DesktopFolder
        '
        Me.DesktopFolder.Location = New System.Drawing.Point(4, 4)
        Me.DesktopFolder.Name = "DesktopFolder"
        Me.DesktopFolder.Size = New System.Drawing.Size(70, 30)
        Me.DesktopFolder.TabIndex = 0
        Me.DesktopFolder.Text = "Desktop"
        Me.DesktopFolder.UseVisualStyleBackColor = True
        '
        'MyDocuments_btn
        '
        Me.MyDocuments_btn.Location = New System.Drawing.Point(78, 4)
        Me.MyDocuments_btn.Name = "MyDocuments_btn"
        Me.MyDocuments_btn.Size = New System.Drawing.Size(90, 30)
        Me.MyDocuments_btn.TabIndex = 1
        Me.MyDocuments_btn.Text = "My Documents"
        Me.MyDocuments_btn.UseVisualStyleBackColor = True
        '
        'ImageBrowser_ShowPPTFolder_btn
        '
        Me.ImageBrowser_ShowPPTFolder_btn.Location = New System.Drawing.Point(172, 4)
        Me.ImageBrowser_ShowPPTFolder_btn.Name = "ImageBrowser_ShowPPTFolder_btn"
        Me.ImageBrowser_ShowPPTFolder_btn.Size = New System.Drawing.Size(110, 30)
        Me.ImageBrowser_ShowPPTFolder_btn.TabIndex = 2
        Me.ImageBrowser_ShowPPTFolder_btn.Text = "PPT Export Folder"
        Me.ImageBrowser_ShowPPTFolder_btn.UseVisualStyleBackColor = True
        '
        'ImageBack_btn
        '
        Me.ImageBack_btn.Location = New System.Drawing.Point(286, 4)
        Me.ImageBack_btn.Name = "ImageBack_btn"
        Me.ImageBack_btn.Size = New System.Drawing.Size(40, 30)
        Me.ImageBack_btn.TabIndex = 3
        Me.ImageBack_btn.Text = "<"
        Me.ImageBack_btn.UseVisualStyleBackColor = True
        '
        'ImageFwd_btn
        '
        Me.ImageFwd_btn.Location = New System.Drawing.Point(330, 4)
        Me.ImageFwd_btn.Name = "ImageFwd_btn"
        Me.ImageFwd_btn.Size = New System.Drawing.Size(40, 30)
        Me.ImageFwd_btn.TabIndex = 4
        Me.ImageFwd_btn.Text = ">"
        Me.ImageFwd_btn.UseVisualStyleBackColor = True
        '
        'Zoom_100
        '
        Me.Zoom_100.Location = New System.Drawing.Point(374, 4)
        Me.Zoom_100.Name = "Zoom_100"
        Me.Zoom_100.Size = New System.Drawing.Size(50, 30)
        Me.Zoom_100.TabIndex = 5
        Me.Zoom_100.Text = "100%"
        Me.Zoom_100.UseVisualStyleBackColor = True
        '
        'Image_Zoomin_button
        '
        Me.Image_Zoomin_button.Location = New System.Drawing.Point(428, 4)
        Me.Image_Zoomin_button.Name = "Image_Zoomin_button"
        Me.Image_Zoomin_button.Size = New System.Drawing.Size(50, 30)
        Me.Image_Zoomin_button.TabIndex = 6
        Me.Image_Zoomin_button.Text = "Zoom"
        Me.Image_Zoomin_button.UseVisualStyleBackColor = True
        '
        'ImageCopy_btn
        '
        Me.ImageCopy_btn.Location = New System.Drawing.Point(482, 4)
        Me.ImageCopy_btn.Name = "ImageCopy_btn"
        Me.ImageCopy_btn.Size = New System.Drawing.Size(50, 30)
        Me.ImageCopy_btn.TabIndex = 7
        Me.ImageCopy_btn.Text = "Copy"
        Me.ImageCopy_btn.UseVisualStyleBackColor = True
        '
        'ImageBrowser_SendFile_btn
        '
        Me.ImageBrowser_SendFile_btn.Location = New System.Drawing.Point(536, 4)
        Me.ImageBrowser_SendFile_btn.Name = "ImageBrowser_SendFile_btn"
        Me.ImageBrowser_SendFile_btn.Size = New System.Drawing.Size(100, 30)
        Me.ImageBrowser_SendFile_btn.TabIndex = 8
        Me.ImageBrowser_SendFile_btn.Text = "Send Image"
        Me.ImageBrowser_SendFile_btn.UseVisualStyleBackColor = True
        '
        'AutoMaticImageSlideCapture
        '
        Me.AutoMaticImageSlideCapture.AutoSize = True
        Me.AutoMaticImageSlideCapture.Location = New System.Drawing.Point(4, 42)
        Me.AutoMaticImageSlideCapture.Name = "AutoMaticImageSlideCapture"
        Me.AutoMaticImageSlideCapture.Size = New System.Drawing.Size(220, 22)
        Me.AutoMaticImageSlideCapture.TabIndex = 9
        Me.AutoMaticImageSlideCapture.Text = "Send the selected image automatically"
        Me.AutoMaticImageSlideCapture.UseVisualStyleBackColor = True
        '
        'ImageBrowser_Drive1
        '
        Me.ImageBrowser_Drive1.Location = New System.Drawing.Point(4, 92)
        Me.ImageBrowser_Drive1.Name = "ImageBrowser_Drive1"
        Me.ImageBrowser_Drive1.Size = New System.Drawing.Size(196, 21)
        Me.ImageBrowser_Drive1.TabIndex = 10
        '
        'ImageBrowser_Dir1
        '
        Me.ImageBrowser_Dir1.Location = New System.Drawing.Point(4, 118)
        Me.ImageBrowser_Dir1.Name = "ImageBrowser_Dir1"
        Me.ImageBrowser_Dir1.Size = New System.Drawing.Size(196, 200)
        Me.ImageBrowser_Dir1.TabIndex = 11
        '
        'ImageBrowser_File1
        '
        Me.ImageBrowser_File1.Location = New System.Drawing.Point(4, 322)
        Me.ImageBrowser_File1.Name = "ImageBrowser_File1"
        Me.ImageBrowser_File1.Size = New System.Drawing.Size(196, 254)
        Me.ImageBrowser_File1.TabIndex = 12
        '
        'BrowsePic
        '
        Me.BrowsePic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BrowsePic.Location = New System.Drawing.Point(205, 92)
        Me.BrowsePic.Name = "BrowsePic"
        Me.BrowsePic.Size = New System.Drawing.Size(434, 334)
        Me.BrowsePic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.BrowsePic.TabIndex = 13
        Me.BrowsePic.TabStop = False
        '
        'Browser_Back_btn
        '
        Me.Browser_Back_btn.Location = New System.Drawing.Point(4, 4)
        Me.Browser_Back_btn.Name = "Browser_Back_btn"
        Me.Browser_Back_btn.Size = New System.Drawing.Size(60, 30)
        Me.Browser_Back_btn.TabIndex = 0
        Me.Browser_Back_btn.Text = "Back"
        Me.Browser_Back_btn.UseVisualStyleBackColor = True
        '
        'Browser_Forward_btn
        '
        Me.Browser_Forward_btn.Location = New System.Drawing.Point(68, 4)
        Me.Browser_Forward_btn.Name = "Browser_Forward_btn"
        Me.Browser_Forward_btn.Size = New System.Drawing.Size(60, 30)
        Me.Browser_Forward_btn.TabIndex = 1
        Me.Browser_Forward_btn.Text = "Forward"
        Me.Browser_Forward_btn.UseVisualStyleBackColor = True
        '
        'Browser_Home_btn
        '
        Me.Browser_Home_btn.Location = New System.Drawing.Point(132, 4)
        Me.Browser_Home_btn.Name = "Browser_Home_btn"
        Me.Browser_Home_btn.Size = New System.Drawing.Size(60, 30)
        Me.Browser_Home_btn.TabIndex = 2
        Me.Browser_Home_btn.Text = "Home"
        Me.Browser_Home_btn.UseVisualStyleBackColor = True
        '
        'Browser_refresh_btn
        '
        Me.Browser_refresh_btn.Location = New System.Drawing.Point(196, 4)
        Me.Browser_refresh_btn.Name = "Browser_refresh_btn"
        Me.Browser_refresh_btn.Size = New System.Drawing.Size(60, 30)
        Me.Browser_refresh_btn.TabIndex = 3
        Me.Browser_refresh_btn.Text = "Refresh"
        Me.Browser_refresh_btn.UseVisualStyleBackColor = True
        '
        'WebBrowserZoomIn_btn
        '
        Me.WebBrowserZoomIn_btn.Location = New System.Drawing.Point(260, 4)
        Me.WebBrowserZoomIn_btn.Name = "WebBrowserZoomIn_btn"
        Me.WebBrowserZoomIn_btn.Size = New System.Drawing.Size(56, 30)
        Me.WebBrowserZoomIn_btn.TabIndex = 4
        Me.WebBrowserZoomIn_btn.Text = "Zoom +"
        Me.WebBrowserZoomIn_btn.UseVisualStyleBackColor = True
        '
        'WebBrowser_zoomout_btn
        '
        Me.WebBrowser_zoomout_btn.Location = New System.Drawing.Point(320, 4)
        Me.WebBrowser_zoomout_btn.Name = "WebBrowser_zoomout_btn"
        Me.WebBrowser_zoomout_btn.Size = New System.Drawing.Size(56, 30)
        Me.WebBrowser_zoomout_btn.TabIndex = 5
        Me.WebBrowser_zoomout_btn.Text = "Zoom -"
        Me.WebBrowser_zoomout_btn.UseVisualStyleBackColor = True
        '
        'WebBrowserCopy
        '
        Me.WebBrowserCopy.Location = New System.Drawing.Point(380, 4)
        Me.WebBrowserCopy.Name = "WebBrowserCopy"
        Me.WebBrowserCopy.Size = New System.Drawing.Size(56, 30)
        Me.WebBrowserCopy.TabIndex = 6
        Me.WebBrowserCopy.Text = "Copy"
        Me.WebBrowserCopy.UseVisualStyleBackColor = True
        '
        'Browser_Export_btn
        '
        Me.Browser_Export_btn.Location = New System.Drawing.Point(440, 4)
        Me.Browser_Export_btn.Name = "Browser_Export_btn"
        Me.Browser_Export_btn.Size = New System.Drawing.Size(60, 30)
        Me.Browser_Export_btn.TabIndex = 7
        Me.Browser_Export_btn.Text = "Export"
        Me.Browser_Export_btn.UseVisualStyleBackColor = True
        '
        'Browser_SendImage_btn
        '
        Me.Browser_SendImage_btn.Location = New System.Drawing.Point(504, 4)
        Me.Browser_SendImage_btn.Name = "Browser_SendImage_btn"
        Me.Browser_SendImage_btn.Size = New System.Drawing.Size(100, 30)
        Me.Browser_SendImage_btn.TabIndex = 8
        Me.Browser_SendImage_btn.Text = "Send Snapshot"
        Me.Browser_SendImage_btn.UseVisualStyleBackColor = True
        '
        'UrlLabel
        '
        Me.UrlLabel.Location = New System.Drawing.Point(4, 43)
        Me.UrlLabel.Name = "UrlLabel"
        Me.UrlLabel.Size = New System.Drawing.Size(40, 18)
        Me.UrlLabel.TabIndex = 9
        Me.UrlLabel.Text = "URL:"
        '
        'Browser_URLBox
        '
        Me.Browser_URLBox.Location = New System.Drawing.Point(48, 40)
        Me.Browser_URLBox.Name = "Browser_URLBox"
        Me.Browser_URLBox.Size = New System.Drawing.Size(500, 20)
        Me.Browser_URLBox.TabIndex = 10
        '
        'BrowserPicBox
        '
        Me.BrowserPicBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BrowserPicBox.Location = New System.Drawing.Point(560, 40)
        Me.BrowserPicBox.Name = "BrowserPicBox"
        Me.BrowserPicBox.Size = New System.Drawing.Size(84, 52)
        Me.BrowserPicBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.BrowserPicBox.TabIndex = 11
        Me.BrowserPicBox.TabStop = False
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(4, 96)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(640, 480)
        Me.WebBrowser1.TabIndex = 12
        '
        'ExcapSource_label
        '
        Me.ExcapSource_label.Location = New System.Drawing.Point(4, 9)
        Me.ExcapSource_label.Name = "ExcapSource_label"
        Me.ExcapSource_label.Size = New System.Drawing.Size(100, 18)
        Me.ExcapSource_label.TabIndex = 0
        Me.ExcapSource_label.Text = "External Source:"
        '
        'ExternalCaptureDeviceList
        '
        Me.ExternalCaptureDeviceList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ExternalCaptureDeviceList.FormattingEnabled = True
        Me.ExternalCaptureDeviceList.Location = New System.Drawing.Point(108, 6)
        Me.ExternalCaptureDeviceList.Name = "ExternalCaptureDeviceList"
        Me.ExternalCaptureDeviceList.Size = New System.Drawing.Size(240, 21)
        Me.ExternalCaptureDeviceList.TabIndex = 1
        '
        'ActivateExternalDevice_btn
        '
        Me.ActivateExternalDevice_btn.Location = New System.Drawing.Point(352, 4)
        Me.ActivateExternalDevice_btn.Name = "ActivateExternalDevice_btn"
        Me.ActivateExternalDevice_btn.Size = New System.Drawing.Size(70, 26)
        Me.ActivateExternalDevice_btn.TabIndex = 2
        Me.ActivateExternalDevice_btn.Text = "Activate"
        Me.ActivateExternalDevice_btn.UseVisualStyleBackColor = True
        '
        'CloseExternalDevice_btn
        '
        Me.CloseExternalDevice_btn.Location = New System.Drawing.Point(426, 4)
        Me.CloseExternalDevice_btn.Name = "CloseExternalDevice_btn"
        Me.CloseExternalDevice_btn.Size = New System.Drawing.Size(70, 26)
        Me.CloseExternalDevice_btn.TabIndex = 3
        Me.CloseExternalDevice_btn.Text = "Close"
        Me.CloseExternalDevice_btn.UseVisualStyleBackColor = True
        '
        'ExternalPanic_btn
        '
        Me.ExternalPanic_btn.Location = New System.Drawing.Point(500, 4)
        Me.ExternalPanic_btn.Name = "ExternalPanic_btn"
        Me.ExternalPanic_btn.Size = New System.Drawing.Size(70, 26)
        Me.ExternalPanic_btn.TabIndex = 4
        Me.ExternalPanic_btn.Text = "Panic Close"
        Me.ExternalPanic_btn.UseVisualStyleBackColor = True
        '
        'Config_btn
        '
        Me.Config_btn.Location = New System.Drawing.Point(574, 4)
        Me.Config_btn.Name = "Config_btn"
        Me.Config_btn.Size = New System.Drawing.Size(70, 26)
        Me.Config_btn.TabIndex = 5
        Me.Config_btn.Text = "Properties"
        Me.Config_btn.UseVisualStyleBackColor = True
        '
        'btnsnapshot
        '
        Me.btnsnapshot.Location = New System.Drawing.Point(4, 36)
        Me.btnsnapshot.Name = "btnsnapshot"
        Me.btnsnapshot.Size = New System.Drawing.Size(120, 26)
        Me.btnsnapshot.TabIndex = 6
        Me.btnsnapshot.Text = "Capture Snapshot"
        Me.btnsnapshot.UseVisualStyleBackColor = True
        '
        'ExternalImageClipboardCopy_btn
        '
        Me.ExternalImageClipboardCopy_btn.Location = New System.Drawing.Point(128, 36)
        Me.ExternalImageClipboardCopy_btn.Name = "ExternalImageClipboardCopy_btn"
        Me.ExternalImageClipboardCopy_btn.Size = New System.Drawing.Size(70, 26)
        Me.ExternalImageClipboardCopy_btn.TabIndex = 7
        Me.ExternalImageClipboardCopy_btn.Text = "Copy"
        Me.ExternalImageClipboardCopy_btn.UseVisualStyleBackColor = True
        '
        'ExternalAutomaticCapture_cbox
        '
        Me.ExternalAutomaticCapture_cbox.AutoSize = True
        Me.ExternalAutomaticCapture_cbox.Location = New System.Drawing.Point(206, 40)
        Me.ExternalAutomaticCapture_cbox.Name = "ExternalAutomaticCapture_cbox"
        Me.ExternalAutomaticCapture_cbox.Size = New System.Drawing.Size(150, 22)
        Me.ExternalAutomaticCapture_cbox.TabIndex = 8
        Me.ExternalAutomaticCapture_cbox.Text = "Automatic capture"
        Me.ExternalAutomaticCapture_cbox.UseVisualStyleBackColor = True
        '
        'ExternalAutoCapture_slider
        '
        Me.ExternalAutoCapture_slider.Location = New System.Drawing.Point(360, 36)
        Me.ExternalAutoCapture_slider.Name = "ExternalAutoCapture_slider"
        Me.ExternalAutoCapture_slider.Size = New System.Drawing.Size(200, 26)
        Me.ExternalAutoCapture_slider.TabIndex = 9
        Me.ExternalAutoCapture_slider.Value = 10
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.pcbFrame)
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(4, 96)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(640, 480)
        Me.Panel3.TabIndex = 10
        '
        'pcbFrame
        '
        Me.pcbFrame.BackColor = System.Drawing.Color.Black
        Me.pcbFrame.Location = New System.Drawing.Point(0, 0)
        Me.pcbFrame.Name = "pcbFrame"
        Me.pcbFrame.Size = New System.Drawing.Size(638, 478)
        Me.pcbFrame.TabIndex = 0
        Me.pcbFrame.TabStop = False
        '
        'Whiteboard_draw_btn
        '
        Me.Whiteboard_draw_btn.Location = New System.Drawing.Point(4, 4)
        Me.Whiteboard_draw_btn.Name = "Whiteboard_draw_btn"
        Me.Whiteboard_draw_btn.Size = New System.Drawing.Size(60, 26)
        Me.Whiteboard_draw_btn.TabIndex = 0
        Me.Whiteboard_draw_btn.Text = "Draw"
        Me.Whiteboard_draw_btn.UseVisualStyleBackColor = True
        '
        'WhiteBoard_line_btn
        '
        Me.WhiteBoard_line_btn.Location = New System.Drawing.Point(68, 4)
        Me.WhiteBoard_line_btn.Name = "WhiteBoard_line_btn"
        Me.WhiteBoard_line_btn.Size = New System.Drawing.Size(60, 26)
        Me.WhiteBoard_line_btn.TabIndex = 1
        Me.WhiteBoard_line_btn.Text = "Line"
        Me.WhiteBoard_line_btn.UseVisualStyleBackColor = True
        '
        'Whiteboard_Box_btn
        '
        Me.Whiteboard_Box_btn.Location = New System.Drawing.Point(132, 4)
        Me.Whiteboard_Box_btn.Name = "Whiteboard_Box_btn"
        Me.Whiteboard_Box_btn.Size = New System.Drawing.Size(60, 26)
        Me.Whiteboard_Box_btn.TabIndex = 2
        Me.Whiteboard_Box_btn.Text = "Box"
        Me.Whiteboard_Box_btn.UseVisualStyleBackColor = True
        '
        'Whiteboard_circle_button
        '
        Me.Whiteboard_circle_button.Location = New System.Drawing.Point(196, 4)
        Me.Whiteboard_circle_button.Name = "Whiteboard_circle_button"
        Me.Whiteboard_circle_button.Size = New System.Drawing.Size(60, 26)
        Me.Whiteboard_circle_button.TabIndex = 3
        Me.Whiteboard_circle_button.Text = "Circle"
        Me.Whiteboard_circle_button.UseVisualStyleBackColor = True
        '
        'Whiteboard_text_btn
        '
        Me.Whiteboard_text_btn.Location = New System.Drawing.Point(260, 4)
        Me.Whiteboard_text_btn.Name = "Whiteboard_text_btn"
        Me.Whiteboard_text_btn.Size = New System.Drawing.Size(60, 26)
        Me.Whiteboard_text_btn.TabIndex = 4
        Me.Whiteboard_text_btn.Text = "Text"
        Me.Whiteboard_text_btn.UseVisualStyleBackColor = True
        '
        'whiteboard_erase_btn
        '
        Me.whiteboard_erase_btn.Location = New System.Drawing.Point(324, 4)
        Me.whiteboard_erase_btn.Name = "whiteboard_erase_btn"
        Me.whiteboard_erase_btn.Size = New System.Drawing.Size(60, 26)
        Me.whiteboard_erase_btn.TabIndex = 5
        Me.whiteboard_erase_btn.Text = "Erase"
        Me.whiteboard_erase_btn.UseVisualStyleBackColor = True
        '
        'Whitebord_new
        '
        Me.Whitebord_new.Location = New System.Drawing.Point(388, 4)
        Me.Whitebord_new.Name = "Whitebord_new"
        Me.Whitebord_new.Size = New System.Drawing.Size(60, 26)
        Me.Whitebord_new.TabIndex = 6
        Me.Whitebord_new.Text = "New"
        Me.Whitebord_new.UseVisualStyleBackColor = True
        '
        'whiteboard_open_btn
        '
        Me.whiteboard_open_btn.Location = New System.Drawing.Point(452, 4)
        Me.whiteboard_open_btn.Name = "whiteboard_open_btn"
        Me.whiteboard_open_btn.Size = New System.Drawing.Size(60, 26)
        Me.whiteboard_open_btn.TabIndex = 7
        Me.whiteboard_open_btn.Text = "Open"
        Me.whiteboard_open_btn.UseVisualStyleBackColor = True
        '
        'whiteboard_paste
        '
        Me.whiteboard_paste.Location = New System.Drawing.Point(516, 4)
        Me.whiteboard_paste.Name = "whiteboard_paste"
        Me.whiteboard_paste.Size = New System.Drawing.Size(60, 26)
        Me.whiteboard_paste.TabIndex = 8
        Me.whiteboard_paste.Text = "Paste"
        Me.whiteboard_paste.UseVisualStyleBackColor = True
        '
        'whiteboard_saveas_btn
        '
        Me.whiteboard_saveas_btn.Location = New System.Drawing.Point(580, 4)
        Me.whiteboard_saveas_btn.Name = "whiteboard_saveas_btn"
        Me.whiteboard_saveas_btn.Size = New System.Drawing.Size(60, 26)
        Me.whiteboard_saveas_btn.TabIndex = 9
        Me.whiteboard_saveas_btn.Text = "Save As"
        Me.whiteboard_saveas_btn.UseVisualStyleBackColor = True
        '
        'whiteboard_black_btn
        '
        Me.whiteboard_black_btn.BackColor = System.Drawing.Color.Black
        Me.whiteboard_black_btn.Location = New System.Drawing.Point(4, 34)
        Me.whiteboard_black_btn.Name = "whiteboard_black_btn"
        Me.whiteboard_black_btn.Size = New System.Drawing.Size(26, 26)
        Me.whiteboard_black_btn.TabIndex = 10
        Me.whiteboard_black_btn.Text = ""
        Me.whiteboard_black_btn.UseVisualStyleBackColor = False
        '
        'whiteboard_red_btn
        '
        Me.whiteboard_red_btn.BackColor = System.Drawing.Color.Red
        Me.whiteboard_red_btn.Location = New System.Drawing.Point(34, 34)
        Me.whiteboard_red_btn.Name = "whiteboard_red_btn"
        Me.whiteboard_red_btn.Size = New System.Drawing.Size(26, 26)
        Me.whiteboard_red_btn.TabIndex = 11
        Me.whiteboard_red_btn.Text = ""
        Me.whiteboard_red_btn.UseVisualStyleBackColor = False
        '
        'whiteboard_green_btn
        '
        Me.whiteboard_green_btn.BackColor = System.Drawing.Color.Green
        Me.whiteboard_green_btn.Location = New System.Drawing.Point(64, 34)
        Me.whiteboard_green_btn.Name = "whiteboard_green_btn"
        Me.whiteboard_green_btn.Size = New System.Drawing.Size(26, 26)
        Me.whiteboard_green_btn.TabIndex = 12
        Me.whiteboard_green_btn.Text = ""
        Me.whiteboard_green_btn.UseVisualStyleBackColor = False
        '
        'whiteboard_blue_btn
        '
        Me.whiteboard_blue_btn.BackColor = System.Drawing.Color.Blue
        Me.whiteboard_blue_btn.Location = New System.Drawing.Point(94, 34)
        Me.whiteboard_blue_btn.Name = "whiteboard_blue_btn"
        Me.whiteboard_blue_btn.Size = New System.Drawing.Size(26, 26)
        Me.whiteboard_blue_btn.TabIndex = 13
        Me.whiteboard_blue_btn.Text = ""
        Me.whiteboard_blue_btn.UseVisualStyleBackColor = False
        '
        'whiteboard_white_btn
        '
        Me.whiteboard_white_btn.BackColor = System.Drawing.Color.White
        Me.whiteboard_white_btn.Location = New System.Drawing.Point(124, 34)
        Me.whiteboard_white_btn.Name = "whiteboard_white_btn"
        Me.whiteboard_white_btn.Size = New System.Drawing.Size(26, 26)
        Me.whiteboard_white_btn.TabIndex = 14
        Me.whiteboard_white_btn.Text = ""
        Me.whiteboard_white_btn.UseVisualStyleBackColor = False
        '
        'Whiteboard_colorpicker_btn
        '
        Me.Whiteboard_colorpicker_btn.Location = New System.Drawing.Point(154, 34)
        Me.Whiteboard_colorpicker_btn.Name = "Whiteboard_colorpicker_btn"
        Me.Whiteboard_colorpicker_btn.Size = New System.Drawing.Size(70, 26)
        Me.Whiteboard_colorpicker_btn.TabIndex = 15
        Me.Whiteboard_colorpicker_btn.Text = "Colour..."
        Me.Whiteboard_colorpicker_btn.UseVisualStyleBackColor = True
        '
        'whiteboard_colorbox
        '
        Me.whiteboard_colorbox.BackColor = System.Drawing.Color.Black
        Me.whiteboard_colorbox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.whiteboard_colorbox.Location = New System.Drawing.Point(228, 34)
        Me.whiteboard_colorbox.Name = "whiteboard_colorbox"
        Me.whiteboard_colorbox.Size = New System.Drawing.Size(26, 26)
        Me.whiteboard_colorbox.TabIndex = 16
        Me.whiteboard_colorbox.TabStop = False
        '
        'WhiteBoard_FontSelector_btn
        '
        Me.WhiteBoard_FontSelector_btn.Location = New System.Drawing.Point(258, 34)
        Me.WhiteBoard_FontSelector_btn.Name = "WhiteBoard_FontSelector_btn"
        Me.WhiteBoard_FontSelector_btn.Size = New System.Drawing.Size(60, 26)
        Me.WhiteBoard_FontSelector_btn.TabIndex = 17
        Me.WhiteBoard_FontSelector_btn.Text = "Font..."
        Me.WhiteBoard_FontSelector_btn.UseVisualStyleBackColor = True
        '
        'Whiteboard_fontsize_dropdown
        '
        Me.Whiteboard_fontsize_dropdown.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Whiteboard_fontsize_dropdown.FormattingEnabled = True
        Me.Whiteboard_fontsize_dropdown.Items.AddRange(New Object() {"8", "10", "12", "14", "16", "18", "20", "24", "28", "36", "48", "72"})
        Me.Whiteboard_fontsize_dropdown.Location = New System.Drawing.Point(322, 36)
        Me.Whiteboard_fontsize_dropdown.Name = "Whiteboard_fontsize_dropdown"
        Me.Whiteboard_fontsize_dropdown.Size = New System.Drawing.Size(56, 21)
        Me.Whiteboard_fontsize_dropdown.TabIndex = 18
        '
        'WhiteBoard_PenWidth_slider
        '
        Me.WhiteBoard_PenWidth_slider.Location = New System.Drawing.Point(384, 34)
        Me.WhiteBoard_PenWidth_slider.Name = "WhiteBoard_PenWidth_slider"
        Me.WhiteBoard_PenWidth_slider.Size = New System.Drawing.Size(140, 26)
        Me.WhiteBoard_PenWidth_slider.TabIndex = 19
        Me.WhiteBoard_PenWidth_slider.Value = 3
        '
        'whiteboard_capture_button
        '
        Me.whiteboard_capture_button.Location = New System.Drawing.Point(4, 64)
        Me.whiteboard_capture_button.Name = "whiteboard_capture_button"
        Me.whiteboard_capture_button.Size = New System.Drawing.Size(110, 26)
        Me.whiteboard_capture_button.TabIndex = 20
        Me.whiteboard_capture_button.Text = "Send Whiteboard"
        Me.whiteboard_capture_button.UseVisualStyleBackColor = True
        '
        'WhiteBoardTextEntryBox_tbox
        '
        Me.WhiteBoardTextEntryBox_tbox.Location = New System.Drawing.Point(118, 66)
        Me.WhiteBoardTextEntryBox_tbox.Name = "WhiteBoardTextEntryBox_tbox"
        Me.WhiteBoardTextEntryBox_tbox.Size = New System.Drawing.Size(260, 20)
        Me.WhiteBoardTextEntryBox_tbox.TabIndex = 21
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(382, 64)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(60, 26)
        Me.Button4.TabIndex = 22
        Me.Button4.Text = "Clear"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Whiteboard_x_coord_label
        '
        Me.Whiteboard_x_coord_label.Location = New System.Drawing.Point(450, 69)
        Me.Whiteboard_x_coord_label.Name = "Whiteboard_x_coord_label"
        Me.Whiteboard_x_coord_label.Size = New System.Drawing.Size(80, 18)
        Me.Whiteboard_x_coord_label.TabIndex = 23
        Me.Whiteboard_x_coord_label.Text = "X: 0"
        '
        'Whiteboard_y_coord_label
        '
        Me.Whiteboard_y_coord_label.Location = New System.Drawing.Point(534, 69)
        Me.Whiteboard_y_coord_label.Name = "Whiteboard_y_coord_label"
        Me.Whiteboard_y_coord_label.Size = New System.Drawing.Size(80, 18)
        Me.Whiteboard_y_coord_label.TabIndex = 24
        Me.Whiteboard_y_coord_label.Text = "Y: 0"
        '
        'whiteboard
        '
        Me.whiteboard.BackColor = System.Drawing.Color.White
        Me.whiteboard.Location = New System.Drawing.Point(4, 96)
        Me.whiteboard.Name = "whiteboard"
        Me.whiteboard.Size = New System.Drawing.Size(640, 480)
        Me.whiteboard.TabIndex = 25
        Me.whiteboard.TabStop = False
        '
        'WhiteBoardTextFollow_label
        '
        Me.WhiteBoardTextFollow_label.BackColor = System.Drawing.Color.Transparent
        Me.WhiteBoardTextFollow_label.Location = New System.Drawing.Point(10, 102)
        Me.WhiteBoardTextFollow_label.Name = "WhiteBoardTextFollow_label"
        Me.WhiteBoardTextFollow_label.Size = New System.Drawing.Size(200, 20)
        Me.WhiteBoardTextFollow_label.TabIndex = 26
        Me.WhiteBoardTextFollow_label.Text = ""
        Me.WhiteBoardTextFollow_label.Visible = False
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.CaptionBrowserRefresh_btn)
        Me.Panel5.Controls.Add(Me.CaptionBrowserURLBox_tbox)
        Me.Panel5.Controls.Add(Me.CaptionBrowserURLBox_label)
        Me.Panel5.Controls.Add(Me.AutoCaption_cbox)
        Me.Panel5.Controls.Add(Me.CaptionFont_Smaller_btn)
        Me.Panel5.Controls.Add(Me.CaptionFont_larger_btn)
        Me.Panel5.Controls.Add(Me.CaptionSplitView_btn)
        Me.Panel5.Controls.Add(Me.WebCaption_btn)
        Me.Panel5.Controls.Add(Me.CaptionPaste_btn)
        Me.Panel5.Controls.Add(Me.ClearCaption)
        Me.Panel5.Controls.Add(Me.SendCaption)
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(648, 92)
        Me.Panel5.TabIndex = 0
        '
        'SendCaption
        '
        Me.SendCaption.Location = New System.Drawing.Point(4, 4)
        Me.SendCaption.Name = "SendCaption"
        Me.SendCaption.Size = New System.Drawing.Size(100, 30)
        Me.SendCaption.TabIndex = 0
        Me.SendCaption.Text = "Send Caption"
        Me.SendCaption.UseVisualStyleBackColor = True
        '
        'ClearCaption
        '
        Me.ClearCaption.Location = New System.Drawing.Point(108, 4)
        Me.ClearCaption.Name = "ClearCaption"
        Me.ClearCaption.Size = New System.Drawing.Size(60, 30)
        Me.ClearCaption.TabIndex = 1
        Me.ClearCaption.Text = "Clear"
        Me.ClearCaption.UseVisualStyleBackColor = True
        '
        'CaptionPaste_btn
        '
        Me.CaptionPaste_btn.Location = New System.Drawing.Point(172, 4)
        Me.CaptionPaste_btn.Name = "CaptionPaste_btn"
        Me.CaptionPaste_btn.Size = New System.Drawing.Size(60, 30)
        Me.CaptionPaste_btn.TabIndex = 2
        Me.CaptionPaste_btn.Text = "Paste"
        Me.CaptionPaste_btn.UseVisualStyleBackColor = True
        '
        'WebCaption_btn
        '
        Me.WebCaption_btn.Location = New System.Drawing.Point(236, 4)
        Me.WebCaption_btn.Name = "WebCaption_btn"
        Me.WebCaption_btn.Size = New System.Drawing.Size(90, 30)
        Me.WebCaption_btn.TabIndex = 3
        Me.WebCaption_btn.Text = "Web Caption"
        Me.WebCaption_btn.UseVisualStyleBackColor = True
        '
        'CaptionSplitView_btn
        '
        Me.CaptionSplitView_btn.Location = New System.Drawing.Point(330, 4)
        Me.CaptionSplitView_btn.Name = "CaptionSplitView_btn"
        Me.CaptionSplitView_btn.Size = New System.Drawing.Size(80, 30)
        Me.CaptionSplitView_btn.TabIndex = 4
        Me.CaptionSplitView_btn.Text = "Split View"
        Me.CaptionSplitView_btn.UseVisualStyleBackColor = True
        '
        'CaptionFont_larger_btn
        '
        Me.CaptionFont_larger_btn.Location = New System.Drawing.Point(414, 4)
        Me.CaptionFont_larger_btn.Name = "CaptionFont_larger_btn"
        Me.CaptionFont_larger_btn.Size = New System.Drawing.Size(40, 30)
        Me.CaptionFont_larger_btn.TabIndex = 5
        Me.CaptionFont_larger_btn.Text = "A+"
        Me.CaptionFont_larger_btn.UseVisualStyleBackColor = True
        '
        'CaptionFont_Smaller_btn
        '
        Me.CaptionFont_Smaller_btn.Location = New System.Drawing.Point(458, 4)
        Me.CaptionFont_Smaller_btn.Name = "CaptionFont_Smaller_btn"
        Me.CaptionFont_Smaller_btn.Size = New System.Drawing.Size(40, 30)
        Me.CaptionFont_Smaller_btn.TabIndex = 6
        Me.CaptionFont_Smaller_btn.Text = "A-"
        Me.CaptionFont_Smaller_btn.UseVisualStyleBackColor = True
        '
        'AutoCaption_cbox
        '
        Me.AutoCaption_cbox.AutoSize = True
        Me.AutoCaption_cbox.Location = New System.Drawing.Point(4, 38)
        Me.AutoCaption_cbox.Name = "AutoCaption_cbox"
        Me.AutoCaption_cbox.Size = New System.Drawing.Size(200, 22)
        Me.AutoCaption_cbox.TabIndex = 7
        Me.AutoCaption_cbox.Text = "Automatic captioning"
        Me.AutoCaption_cbox.UseVisualStyleBackColor = True
        '
        'CaptionBrowserURLBox_label
        '
        Me.CaptionBrowserURLBox_label.Location = New System.Drawing.Point(4, 67)
        Me.CaptionBrowserURLBox_label.Name = "CaptionBrowserURLBox_label"
        Me.CaptionBrowserURLBox_label.Size = New System.Drawing.Size(80, 18)
        Me.CaptionBrowserURLBox_label.TabIndex = 8
        Me.CaptionBrowserURLBox_label.Text = "Caption URL:"
        '
        'CaptionBrowserURLBox_tbox
        '
        Me.CaptionBrowserURLBox_tbox.Location = New System.Drawing.Point(88, 64)
        Me.CaptionBrowserURLBox_tbox.Name = "CaptionBrowserURLBox_tbox"
        Me.CaptionBrowserURLBox_tbox.Size = New System.Drawing.Size(460, 20)
        Me.CaptionBrowserURLBox_tbox.TabIndex = 9
        '
        'CaptionBrowserRefresh_btn
        '
        Me.CaptionBrowserRefresh_btn.Location = New System.Drawing.Point(552, 62)
        Me.CaptionBrowserRefresh_btn.Name = "CaptionBrowserRefresh_btn"
        Me.CaptionBrowserRefresh_btn.Size = New System.Drawing.Size(80, 26)
        Me.CaptionBrowserRefresh_btn.TabIndex = 10
        Me.CaptionBrowserRefresh_btn.Text = "Refresh"
        Me.CaptionBrowserRefresh_btn.UseVisualStyleBackColor = True
        '
        'CaptionerTextBox
        '
        Me.CaptionerTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptionerTextBox.Location = New System.Drawing.Point(4, 96)
        Me.CaptionerTextBox.Multiline = True
        Me.CaptionerTextBox.Name = "CaptionerTextBox"
        Me.CaptionerTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.CaptionerTextBox.Size = New System.Drawing.Size(640, 470)
        Me.CaptionerTextBox.TabIndex = 1
        '
        'CaptionDivider_panel
        '
        Me.CaptionDivider_panel.BackColor = System.Drawing.Color.Gray
        Me.CaptionDivider_panel.Location = New System.Drawing.Point(4, 190)
        Me.CaptionDivider_panel.Name = "CaptionDivider_panel"
        Me.CaptionDivider_panel.Size = New System.Drawing.Size(640, 6)
        Me.CaptionDivider_panel.TabIndex = 2
        Me.CaptionDivider_panel.Visible = False
        '
        'CaptionWebBrowser
        '
        Me.CaptionWebBrowser.Location = New System.Drawing.Point(3, 96)
        Me.CaptionWebBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.CaptionWebBrowser.Name = "CaptionWebBrowser"
        Me.CaptionWebBrowser.Size = New System.Drawing.Size(640, 480)
        Me.CaptionWebBrowser.TabIndex = 3
        Me.CaptionWebBrowser.Visible = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.RefreshExternalDrive)
        Me.Panel4.Controls.Add(Me.CopytoUsbDriveListBox)
        Me.Panel4.Controls.Add(Me.CopyWebcastToUSB)
        Me.Panel4.Controls.Add(Me.ManualUploadFilename_txt)
        Me.Panel4.Controls.Add(Me.UploadProgressBar)
        Me.Panel4.Controls.Add(Me.UploadWebcastManual_btn)
        Me.Panel4.Controls.Add(Me.CreateLocalPodcast_btn)
        Me.Panel4.Controls.Add(Me.OpenLastCaptureFolder_btn)
        Me.Panel4.Controls.Add(Me.BrowseFolder_btn)
        Me.Panel4.Controls.Add(Me.html5_btn)
        Me.Panel4.Controls.Add(Me.FlashPlay_btn)
        Me.Panel4.Controls.Add(Me.ViewBrowser_btn)
        Me.Panel4.Controls.Add(Me.PreviewHome_btn)
        Me.Panel4.Controls.Add(Me.PreviewLastLive_btn)
        Me.Panel4.Controls.Add(Me.PreviewLocal)
        Me.Panel4.Controls.Add(Me.URL_btn)
        Me.Panel4.Controls.Add(Me.PreviewLive)
        Me.Panel4.Controls.Add(Me.PlayLocal)
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(648, 92)
        Me.Panel4.TabIndex = 0
        '
        'PlayLocal
        '
        Me.PlayLocal.Location = New System.Drawing.Point(4, 4)
        Me.PlayLocal.Name = "PlayLocal"
        Me.PlayLocal.Size = New System.Drawing.Size(90, 26)
        Me.PlayLocal.TabIndex = 0
        Me.PlayLocal.Text = "Play Session"
        Me.PlayLocal.UseVisualStyleBackColor = True
        '
        'PreviewLive
        '
        Me.PreviewLive.Location = New System.Drawing.Point(98, 4)
        Me.PreviewLive.Name = "PreviewLive"
        Me.PreviewLive.Size = New System.Drawing.Size(90, 26)
        Me.PreviewLive.TabIndex = 1
        Me.PreviewLive.Text = "Live (Player)"
        Me.PreviewLive.UseVisualStyleBackColor = True
        '
        'URL_btn
        '
        Me.URL_btn.Location = New System.Drawing.Point(192, 4)
        Me.URL_btn.Name = "URL_btn"
        Me.URL_btn.Size = New System.Drawing.Size(90, 26)
        Me.URL_btn.TabIndex = 2
        Me.URL_btn.Text = "Live (Browser)"
        Me.URL_btn.UseVisualStyleBackColor = True
        '
        'PreviewLocal
        '
        Me.PreviewLocal.Location = New System.Drawing.Point(286, 4)
        Me.PreviewLocal.Name = "PreviewLocal"
        Me.PreviewLocal.Size = New System.Drawing.Size(90, 26)
        Me.PreviewLocal.TabIndex = 3
        Me.PreviewLocal.Text = "Last (Player)"
        Me.PreviewLocal.UseVisualStyleBackColor = True
        '
        'PreviewLastLive_btn
        '
        Me.PreviewLastLive_btn.Location = New System.Drawing.Point(380, 4)
        Me.PreviewLastLive_btn.Name = "PreviewLastLive_btn"
        Me.PreviewLastLive_btn.Size = New System.Drawing.Size(90, 26)
        Me.PreviewLastLive_btn.TabIndex = 4
        Me.PreviewLastLive_btn.Text = "Last (Browser)"
        Me.PreviewLastLive_btn.UseVisualStyleBackColor = True
        '
        'PreviewHome_btn
        '
        Me.PreviewHome_btn.Location = New System.Drawing.Point(474, 4)
        Me.PreviewHome_btn.Name = "PreviewHome_btn"
        Me.PreviewHome_btn.Size = New System.Drawing.Size(80, 26)
        Me.PreviewHome_btn.TabIndex = 5
        Me.PreviewHome_btn.Text = "Sessions"
        Me.PreviewHome_btn.UseVisualStyleBackColor = True
        '
        'ViewBrowser_btn
        '
        Me.ViewBrowser_btn.Location = New System.Drawing.Point(4, 34)
        Me.ViewBrowser_btn.Name = "ViewBrowser_btn"
        Me.ViewBrowser_btn.Size = New System.Drawing.Size(80, 26)
        Me.ViewBrowser_btn.TabIndex = 6
        Me.ViewBrowser_btn.Text = "Silverlight"
        Me.ViewBrowser_btn.UseVisualStyleBackColor = True
        '
        'FlashPlay_btn
        '
        Me.FlashPlay_btn.Location = New System.Drawing.Point(88, 34)
        Me.FlashPlay_btn.Name = "FlashPlay_btn"
        Me.FlashPlay_btn.Size = New System.Drawing.Size(60, 26)
        Me.FlashPlay_btn.TabIndex = 7
        Me.FlashPlay_btn.Text = "Flash"
        Me.FlashPlay_btn.UseVisualStyleBackColor = True
        '
        'html5_btn
        '
        Me.html5_btn.Location = New System.Drawing.Point(152, 34)
        Me.html5_btn.Name = "html5_btn"
        Me.html5_btn.Size = New System.Drawing.Size(60, 26)
        Me.html5_btn.TabIndex = 8
        Me.html5_btn.Text = "HTML5"
        Me.html5_btn.UseVisualStyleBackColor = True
        '
        'BrowseFolder_btn
        '
        Me.BrowseFolder_btn.Location = New System.Drawing.Point(216, 34)
        Me.BrowseFolder_btn.Name = "BrowseFolder_btn"
        Me.BrowseFolder_btn.Size = New System.Drawing.Size(90, 26)
        Me.BrowseFolder_btn.TabIndex = 9
        Me.BrowseFolder_btn.Text = "Open Folder"
        Me.BrowseFolder_btn.UseVisualStyleBackColor = True
        '
        'OpenLastCaptureFolder_btn
        '
        Me.OpenLastCaptureFolder_btn.Location = New System.Drawing.Point(310, 34)
        Me.OpenLastCaptureFolder_btn.Name = "OpenLastCaptureFolder_btn"
        Me.OpenLastCaptureFolder_btn.Size = New System.Drawing.Size(120, 26)
        Me.OpenLastCaptureFolder_btn.TabIndex = 10
        Me.OpenLastCaptureFolder_btn.Text = "Last Capture Folder"
        Me.OpenLastCaptureFolder_btn.UseVisualStyleBackColor = True
        '
        'CreateLocalPodcast_btn
        '
        Me.CreateLocalPodcast_btn.Location = New System.Drawing.Point(434, 34)
        Me.CreateLocalPodcast_btn.Name = "CreateLocalPodcast_btn"
        Me.CreateLocalPodcast_btn.Size = New System.Drawing.Size(100, 26)
        Me.CreateLocalPodcast_btn.TabIndex = 11
        Me.CreateLocalPodcast_btn.Text = "Create Podcast"
        Me.CreateLocalPodcast_btn.UseVisualStyleBackColor = True
        '
        'UploadWebcastManual_btn
        '
        Me.UploadWebcastManual_btn.Location = New System.Drawing.Point(4, 64)
        Me.UploadWebcastManual_btn.Name = "UploadWebcastManual_btn"
        Me.UploadWebcastManual_btn.Size = New System.Drawing.Size(100, 26)
        Me.UploadWebcastManual_btn.TabIndex = 12
        Me.UploadWebcastManual_btn.Text = "Upload Session"
        Me.UploadWebcastManual_btn.UseVisualStyleBackColor = True
        '
        'UploadProgressBar
        '
        Me.UploadProgressBar.Location = New System.Drawing.Point(108, 68)
        Me.UploadProgressBar.Name = "UploadProgressBar"
        Me.UploadProgressBar.Size = New System.Drawing.Size(120, 18)
        Me.UploadProgressBar.TabIndex = 13
        '
        'ManualUploadFilename_txt
        '
        Me.ManualUploadFilename_txt.Location = New System.Drawing.Point(232, 68)
        Me.ManualUploadFilename_txt.Name = "ManualUploadFilename_txt"
        Me.ManualUploadFilename_txt.Size = New System.Drawing.Size(140, 18)
        Me.ManualUploadFilename_txt.TabIndex = 14
        Me.ManualUploadFilename_txt.Text = "Manual Session Upload"
        '
        'CopyWebcastToUSB
        '
        Me.CopyWebcastToUSB.Location = New System.Drawing.Point(376, 64)
        Me.CopyWebcastToUSB.Name = "CopyWebcastToUSB"
        Me.CopyWebcastToUSB.Size = New System.Drawing.Size(90, 26)
        Me.CopyWebcastToUSB.TabIndex = 15
        Me.CopyWebcastToUSB.Text = "Copy to Drive"
        Me.CopyWebcastToUSB.UseVisualStyleBackColor = True
        '
        'CopytoUsbDriveListBox
        '
        Me.CopytoUsbDriveListBox.Location = New System.Drawing.Point(470, 66)
        Me.CopytoUsbDriveListBox.Name = "CopytoUsbDriveListBox"
        Me.CopytoUsbDriveListBox.Size = New System.Drawing.Size(70, 21)
        Me.CopytoUsbDriveListBox.TabIndex = 16
        '
        'RefreshExternalDrive
        '
        Me.RefreshExternalDrive.Location = New System.Drawing.Point(544, 64)
        Me.RefreshExternalDrive.Name = "RefreshExternalDrive"
        Me.RefreshExternalDrive.Size = New System.Drawing.Size(56, 26)
        Me.RefreshExternalDrive.TabIndex = 17
        Me.RefreshExternalDrive.Text = "Refresh"
        Me.RefreshExternalDrive.UseVisualStyleBackColor = True
        '
        'PreviewDriveListBox1
        '
        Me.PreviewDriveListBox1.Location = New System.Drawing.Point(4, 96)
        Me.PreviewDriveListBox1.Name = "PreviewDriveListBox1"
        Me.PreviewDriveListBox1.Size = New System.Drawing.Size(196, 21)
        Me.PreviewDriveListBox1.TabIndex = 1
        '
        'PreviewDirListBox1
        '
        Me.PreviewDirListBox1.ContextMenuStrip = Me.PreviewContextMenuStrip
        Me.PreviewDirListBox1.Location = New System.Drawing.Point(4, 122)
        Me.PreviewDirListBox1.Name = "PreviewDirListBox1"
        Me.PreviewDirListBox1.Size = New System.Drawing.Size(196, 454)
        Me.PreviewDirListBox1.TabIndex = 2
        '
        'Player
        '
        Me.Player.Location = New System.Drawing.Point(205, 96)
        Me.Player.Name = "Player"
        Me.Player.Size = New System.Drawing.Size(439, 250)
        Me.Player.TabIndex = 3
        '
        'PreviewLabel
        '
        Me.PreviewLabel.Location = New System.Drawing.Point(205, 350)
        Me.PreviewLabel.Name = "PreviewLabel"
        Me.PreviewLabel.Size = New System.Drawing.Size(439, 20)
        Me.PreviewLabel.TabIndex = 4
        Me.PreviewLabel.Text = "Preview"
        Me.PreviewLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PreviewPictureBox
        '
        Me.PreviewPictureBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PreviewPictureBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PreviewPictureBox.Location = New System.Drawing.Point(205, 374)
        Me.PreviewPictureBox.Name = "PreviewPictureBox"
        Me.PreviewPictureBox.Size = New System.Drawing.Size(268, 201)
        Me.PreviewPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PreviewPictureBox.TabIndex = 5
        Me.PreviewPictureBox.TabStop = False
        '
        'ChatRefresh_btn
        '
        Me.ChatRefresh_btn.Location = New System.Drawing.Point(4, 4)
        Me.ChatRefresh_btn.Name = "ChatRefresh_btn"
        Me.ChatRefresh_btn.Size = New System.Drawing.Size(70, 30)
        Me.ChatRefresh_btn.TabIndex = 0
        Me.ChatRefresh_btn.Text = "Refresh"
        Me.ChatRefresh_btn.UseVisualStyleBackColor = True
        '
        'CopyClipboard_btn
        '
        Me.CopyClipboard_btn.Location = New System.Drawing.Point(78, 4)
        Me.CopyClipboard_btn.Name = "CopyClipboard_btn"
        Me.CopyClipboard_btn.Size = New System.Drawing.Size(70, 30)
        Me.CopyClipboard_btn.TabIndex = 1
        Me.CopyClipboard_btn.Text = "Copy"
        Me.CopyClipboard_btn.UseVisualStyleBackColor = True
        '
        'ChatinBrowser_btn
        '
        Me.ChatinBrowser_btn.Location = New System.Drawing.Point(152, 4)
        Me.ChatinBrowser_btn.Name = "ChatinBrowser_btn"
        Me.ChatinBrowser_btn.Size = New System.Drawing.Size(110, 30)
        Me.ChatinBrowser_btn.TabIndex = 2
        Me.ChatinBrowser_btn.Text = "Open in Browser"
        Me.ChatinBrowser_btn.UseVisualStyleBackColor = True
        '
        'ChatSendImage_btn
        '
        Me.ChatSendImage_btn.Location = New System.Drawing.Point(266, 4)
        Me.ChatSendImage_btn.Name = "ChatSendImage_btn"
        Me.ChatSendImage_btn.Size = New System.Drawing.Size(110, 30)
        Me.ChatSendImage_btn.TabIndex = 3
        Me.ChatSendImage_btn.Text = "Send Snapshot"
        Me.ChatSendImage_btn.UseVisualStyleBackColor = True
        '
        'ChatURL_textbox
        '
        Me.ChatURL_textbox.Location = New System.Drawing.Point(4, 40)
        Me.ChatURL_textbox.Name = "ChatURL_textbox"
        Me.ChatURL_textbox.Size = New System.Drawing.Size(540, 20)
        Me.ChatURL_textbox.TabIndex = 4
        '
        'ChatBrowserPic
        '
        Me.ChatBrowserPic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ChatBrowserPic.Location = New System.Drawing.Point(560, 40)
        Me.ChatBrowserPic.Name = "ChatBrowserPic"
        Me.ChatBrowserPic.Size = New System.Drawing.Size(84, 52)
        Me.ChatBrowserPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ChatBrowserPic.TabIndex = 5
        Me.ChatBrowserPic.TabStop = False
        '
        'ChatBrowser
        '
        Me.ChatBrowser.Location = New System.Drawing.Point(4, 96)
        Me.ChatBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.ChatBrowser.Name = "ChatBrowser"
        Me.ChatBrowser.Size = New System.Drawing.Size(640, 480)
        Me.ChatBrowser.TabIndex = 6
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.AddStrip(New System.Drawing.Bitmap(240, 16))
        '
        'ExternalTimer_timer
        '
        Me.ExternalTimer_timer.Interval = 10000
        '
        'RegistrationTimer
        '
        Me.RegistrationTimer.Interval = 150000
        '
        'VerifySlideTimer
        '
        Me.VerifySlideTimer.Interval = 2000
        '
        'VolumeLevelTimer
        '
        Me.VolumeLevelTimer.Interval = 100
        '
        'HeartbeatTimer
        '
        Me.HeartbeatTimer.Interval = 60000
        '
        'ErrorTimer
        '
        Me.ErrorTimer.Interval = 1000
        '
        'CaptionStatusTImer
        '
        Me.CaptionStatusTImer.Interval = 2000
        '
        'AutoCaptureTimer
        '
        Me.AutoCaptureTimer.Interval = 10000
        '
        'CaptionerContextMenu_cm
        '
        Me.CaptionerContextMenu_cm.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CaptureToolStripMenuItem, Me.ClearToolStripMenuItem, Me.PasteToolStripMenuItem})
        Me.CaptionerContextMenu_cm.Name = "CaptionerContextMenu_cm"
        Me.CaptionerContextMenu_cm.Size = New System.Drawing.Size(190, 70)
        '
        'CaptureToolStripMenuItem
        '
        Me.CaptureToolStripMenuItem.Name = "CaptureToolStripMenuItem"
        Me.CaptureToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.CaptureToolStripMenuItem.Text = "Capture"
        '
        'ClearToolStripMenuItem
        '
        Me.ClearToolStripMenuItem.Name = "ClearToolStripMenuItem"
        Me.ClearToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.ClearToolStripMenuItem.Text = "Clear"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.PasteToolStripMenuItem.Text = "Paste"
        '
        'CaptionBrowserContextMenuStrip
        '
        Me.CaptionBrowserContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CaptureToolStripMenuItem1})
        Me.CaptionBrowserContextMenuStrip.Name = "CaptionBrowserContextMenuStrip"
        Me.CaptionBrowserContextMenuStrip.Size = New System.Drawing.Size(190, 26)
        '
        'CaptureToolStripMenuItem1
        '
        Me.CaptureToolStripMenuItem1.Name = "CaptureToolStripMenuItem1"
        Me.CaptureToolStripMenuItem1.Size = New System.Drawing.Size(189, 22)
        Me.CaptureToolStripMenuItem1.Text = "Capture"
        '
        'PreviewContextMenuStrip
        '
        Me.PreviewContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PreviewStrip_home, Me.ViewInPlayerToolStripMenuItem, Me.ViewInBrowserToolStripMenuItem, Me.ViewInFlashToolStripMenuItem, Me.ViewInHTML5PlayerToolStripMenuItem, Me.OpenInFileManagerToolStripMenuItem, Me.CreatePodcastFlashToolStripMenuItem})
        Me.PreviewContextMenuStrip.Name = "PreviewContextMenuStrip"
        Me.PreviewContextMenuStrip.Size = New System.Drawing.Size(190, 158)
        '
        'PreviewStrip_home
        '
        Me.PreviewStrip_home.Name = "PreviewStrip_home"
        Me.PreviewStrip_home.Size = New System.Drawing.Size(189, 22)
        Me.PreviewStrip_home.Text = "Home"
        '
        'ViewInPlayerToolStripMenuItem
        '
        Me.ViewInPlayerToolStripMenuItem.Name = "ViewInPlayerToolStripMenuItem"
        Me.ViewInPlayerToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.ViewInPlayerToolStripMenuItem.Text = "View in Player"
        '
        'ViewInBrowserToolStripMenuItem
        '
        Me.ViewInBrowserToolStripMenuItem.Name = "ViewInBrowserToolStripMenuItem"
        Me.ViewInBrowserToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.ViewInBrowserToolStripMenuItem.Text = "View in Browser"
        '
        'ViewInFlashToolStripMenuItem
        '
        Me.ViewInFlashToolStripMenuItem.Name = "ViewInFlashToolStripMenuItem"
        Me.ViewInFlashToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.ViewInFlashToolStripMenuItem.Text = "View in Flash"
        '
        'ViewInHTML5PlayerToolStripMenuItem
        '
        Me.ViewInHTML5PlayerToolStripMenuItem.Name = "ViewInHTML5PlayerToolStripMenuItem"
        Me.ViewInHTML5PlayerToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.ViewInHTML5PlayerToolStripMenuItem.Text = "View in HTML5 Player"
        '
        'OpenInFileManagerToolStripMenuItem
        '
        Me.OpenInFileManagerToolStripMenuItem.Name = "OpenInFileManagerToolStripMenuItem"
        Me.OpenInFileManagerToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.OpenInFileManagerToolStripMenuItem.Text = "Open in File Manager"
        '
        'CreatePodcastFlashToolStripMenuItem
        '
        Me.CreatePodcastFlashToolStripMenuItem.Name = "CreatePodcastFlashToolStripMenuItem"
        Me.CreatePodcastFlashToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.CreatePodcastFlashToolStripMenuItem.Text = "Create Podcast"
        '
        'UploadFileSystemWatcher
        '
        Me.UploadFileSystemWatcher.SynchronizingObject = Me
        '
        'ImageBrowser_FileSystemWatcher1
        '
        Me.ImageBrowser_FileSystemWatcher1.EnableRaisingEvents = True
        Me.ImageBrowser_FileSystemWatcher1.SynchronizingObject = Me
        '
        'ProfileOpenDialog
        '
        Me.ProfileOpenDialog.Filter = "User Profile (*.xml)|*.xml"
        Me.ProfileOpenDialog.Title = "Open a User Profile"
        '
        'Profiles_saveDialog
        '
        Me.Profiles_saveDialog.DefaultExt = "xml"
        Me.Profiles_saveDialog.Filter = "User Profile (*.xml)|*.xml"
        Me.Profiles_saveDialog.Title = "Save a User Profile"
        '
        'WhiteBoard_FileOpenDialog
        '
        Me.WhiteBoard_FileOpenDialog.Filter = "Bitmap Files (*)|*.bmp;*.gif;*.jpg;*.png;*.tif"
        Me.WhiteBoard_FileOpenDialog.Title = "Open a Whiteboard Background"
        '
        'whiteboard_SaveFileDialog
        '
        Me.whiteboard_SaveFileDialog.DefaultExt = "bmp"
        Me.whiteboard_SaveFileDialog.Filter = "Whiteboard Image (*.bmp)|*.bmp"
        Me.whiteboard_SaveFileDialog.Title = "Save the Whiteboard"
        '
        'ExportPowerPointFolderDialog
        '
        Me.ExportPowerPointFolderDialog.Description = "Select the folder for the exported slides"
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.Description = "Select a folder"
        '
        'Whiteboard_ColorDialog
        '
        Me.Whiteboard_ColorDialog.AnyColor = True
        '
        'Mainscreen
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1000, 820)
        Me.Controls.Add(Me.Mainscreen_tabcontrol)
        Me.Controls.Add(Me.TransportIdentifierRight_label)
        Me.Controls.Add(Me.RunCodeStatusRight_label)
        Me.Controls.Add(Me.StatusCodeRight_label)
        Me.Controls.Add(Me.Status_txt)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.RunCodeStatus_txt)
        Me.Controls.Add(Me.StatusCode_tb)
        Me.Controls.Add(Me.SlideVerificationIndicator)
        Me.Controls.Add(Me.pic)
        Me.Controls.Add(Me.TransportIdentifier)
        Me.Controls.Add(Me.ConnectStatus)
        Me.Controls.Add(Me.StreamingStatus)
        Me.Controls.Add(Me.WaveExCtrl1)
        Me.Controls.Add(Me.WaveExControl3)
        Me.Controls.Add(Me.WaveExControl2)
        Me.Controls.Add(Me.HelpDisplay_btn)
        Me.Controls.Add(Me.ViewLog_btn)
        Me.Controls.Add(Me.networkstatus_btn)
        Me.Controls.Add(Me.videoinput2_btn)
        Me.Controls.Add(Me.videoinput1_btn)
        Me.Controls.Add(Me.Expand)
        Me.Controls.Add(Me.Shrink)
        Me.Controls.Add(Me.Expandout_btn)
        Me.Controls.Add(Me.Contractin_btn)
        Me.Controls.Add(Me.TopCorner_btn)
        Me.Controls.Add(Me.ShowVideo)
        Me.Controls.Add(Me.Devices_btn)
        Me.Controls.Add(Me.Profiles)
        Me.Controls.Add(Me.Chat_tab_btn)
        Me.Controls.Add(Me.ViewUpload_tab_btn)
        Me.Controls.Add(Me.Captioner_tab_btn)
        Me.Controls.Add(Me.Whiteboard_btn)
        Me.Controls.Add(Me.External_Tab_Btn)
        Me.Controls.Add(Me.WebBrowser_tab_btn)
        Me.Controls.Add(Me.Images_tab_btn)
        Me.Controls.Add(Me.PowerPoint_tab_btn)
        Me.Controls.Add(Me.Profile_tab_btn)
        Me.Controls.Add(Me.Autocapture)
        Me.Controls.Add(Me.ManualCapture)
        Me.Controls.Add(Me.Resuming_From_Break_btn)
        Me.Controls.Add(Me.OnBreak_btn)
        Me.Controls.Add(Me.TechnicalDifficulties_btn)
        Me.Controls.Add(Me.EventStartingShortly_btn)
        Me.Controls.Add(Me.PresentationStarts_btn)
        Me.Controls.Add(Me.SendURL_btn)
        Me.Controls.Add(Me.Send_As_Start_slide_btn)
        Me.Controls.Add(Me.GrabThumbnail_btn)
        Me.Controls.Add(Me.PowerPointMain_btn)
        Me.Controls.Add(Me.CapExternal_btn)
        Me.Controls.Add(Me.ScreenCapture_btn)
        Me.Controls.Add(Me.ExitButton)
        Me.Controls.Add(Me.StopStreaming)
        Me.Controls.Add(Me.StartStreaming)
        Me.Controls.Add(Me.ShowAudioMixer_btn)
        Me.Controls.Add(Me.GTrackBar1)
        Me.Controls.Add(Me.VuMeter1)
        Me.Controls.Add(Me.SpectrumViewCtrl2)
        Me.Controls.Add(Me.SpectrumViewCtrl1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Mainscreen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ZenleRia Studio"
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.PowerPointDropBox.ResumeLayout(False)
        Me.PowerPointDropBox.PerformLayout()
        Me.PowerPoint_FileOpenGroupbox.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.DevicesPanel.ResumeLayout(False)
        Me.DevicesPanel.PerformLayout()
        Me.sDeviceTab.ResumeLayout(False)
        Me.sDeviceTab.PerformLayout()
        Me.sUserInfoTab.ResumeLayout(False)
        Me.sUserInfoTab.PerformLayout()
        Me.sUserInfoMainTab.ResumeLayout(False)
        Me.UserEntryPanel.ResumeLayout(False)
        Me.ChatTab.ResumeLayout(False)
        Me.ChatTab.PerformLayout()
        Me.PreviewTab.ResumeLayout(False)
        Me.PreviewTab.PerformLayout()
        Me.CaptionerTab.ResumeLayout(False)
        Me.CaptionerTab.PerformLayout()
        Me.WhiteboardTab.ResumeLayout(False)
        Me.WhiteboardTab.PerformLayout()
        Me.ExternalCaptureTab.ResumeLayout(False)
        Me.ExternalCaptureTab.PerformLayout()
        Me.WebBrowserTab.ResumeLayout(False)
        Me.WebBrowserTab.PerformLayout()
        Me.ImageBrowserTab.ResumeLayout(False)
        Me.ImageBrowserTab.PerformLayout()
        Me.PowerPointViewerTab.ResumeLayout(False)
        Me.PowerPointViewerTab.PerformLayout()
        Me.UserEntryTab.ResumeLayout(False)
        Me.UserEntryTab.PerformLayout()
        Me.Mainscreen_tabcontrol.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.CaptionerContextMenu_cm.ResumeLayout(False)
        Me.CaptionBrowserContextMenuStrip.ResumeLayout(False)
        Me.PreviewContextMenuStrip.ResumeLayout(False)
        CType(Me.VideoDesktopOverlay_picbox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SlideVerificationIndicator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BrowsePic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BrowserPicBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcbFrame, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.whiteboard_colorbox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.whiteboard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PreviewPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChatBrowserPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UploadFileSystemWatcher, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageBrowser_FileSystemWatcher1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PresenterName_label As System.Windows.Forms.Label
    Friend WithEvents WebcastTitle_label As System.Windows.Forms.Label
    Friend WithEvents UserName_label As System.Windows.Forms.Label
    Friend WithEvents WebcastFolder_label As System.Windows.Forms.Label
    Friend WithEvents EmailAddress_label As System.Windows.Forms.Label
    Friend WithEvents VideoDevice_label As System.Windows.Forms.Label
    Friend WithEvents AudioDevice_label As System.Windows.Forms.Label
    Friend WithEvents AudioInput_label As System.Windows.Forms.Label
    Friend WithEvents ExternalDevice_label As System.Windows.Forms.Label
End Class
