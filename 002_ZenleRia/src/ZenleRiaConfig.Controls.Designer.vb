Partial Class ZenleRiaConfig
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ZenleRiaConfig))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StreamFolder = New System.Windows.Forms.TextBox()
        Me.PushPull = New System.Windows.Forms.ComboBox()
        Me.PushServer = New System.Windows.Forms.TextBox()
        Me.LiveWebcast = New System.Windows.Forms.CheckBox()
        Me.UserName = New System.Windows.Forms.TextBox()
        Me.CustomVideoInput = New System.Windows.Forms.TextBox()
        Me.StreamingPrefix = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.adapters = New System.Windows.Forms.ComboBox()
        Me.PostDelivery_textbox = New System.Windows.Forms.TextBox()
        Me.WebRoot_textbox = New System.Windows.Forms.TextBox()
        Me.EmailWebcastLink_checkbox = New System.Windows.Forms.CheckBox()
        Me.PublishPointUserName_tbox = New System.Windows.Forms.TextBox()
        Me.PublishPointPassword_tbox = New System.Windows.Forms.TextBox()
        Me.PublishPointRealm_tbox = New System.Windows.Forms.TextBox()
        Me.PublishPointSite_tbox = New System.Windows.Forms.TextBox()
        Me.PublishPointFlags_tbox = New System.Windows.Forms.TextBox()
        Me.FTPAccount_tbox = New System.Windows.Forms.TextBox()
        Me.FTPAccountPassword_tbox = New System.Windows.Forms.TextBox()
        Me.PreloadPowerPoint_cbox = New System.Windows.Forms.CheckBox()
        Me.DisableAudioPreviewingYesNo = New System.Windows.Forms.CheckBox()
        Me.XarchiverPassword_tbox = New System.Windows.Forms.TextBox()
        Me.LockDeviceDetection_cbox = New System.Windows.Forms.CheckBox()
        Me.UseWebService_checkbox = New System.Windows.Forms.CheckBox()
        Me.WebServiceAddress_tbox = New System.Windows.Forms.TextBox()
        Me.FTPServer = New System.Windows.Forms.TextBox()
        Me.deinterlace_cbox = New System.Windows.Forms.CheckBox()
        Me.UseLocalSMPT_cbox = New System.Windows.Forms.CheckBox()
        Me.SMTPServer_tbox = New System.Windows.Forms.TextBox()
        Me.RunAsServer_cbox = New System.Windows.Forms.CheckBox()
        Me.LocalAdminEmail_tbox = New System.Windows.Forms.TextBox()
        Me.FTPSubDirect_tbox = New System.Windows.Forms.TextBox()
        Me.UseFTPSubdirect_Cbox = New System.Windows.Forms.CheckBox()
        Me.Chat_URL_tbox = New System.Windows.Forms.TextBox()
        Me.Chat_Type_DropBox = New System.Windows.Forms.ComboBox()
        Me.SavePNGBitmaps_cbox = New System.Windows.Forms.CheckBox()
        Me.SaveWebcastLog_cbox = New System.Windows.Forms.CheckBox()
        Me.SMTPUsername_tbox = New System.Windows.Forms.TextBox()
        Me.SMTPPassword_tbox = New System.Windows.Forms.TextBox()
        Me.Check_SMTP_Button = New System.Windows.Forms.Button()
        Me.ByPassWVXUpload_cbox = New System.Windows.Forms.CheckBox()
        Me.SilverlightSkin_Tbox = New System.Windows.Forms.TextBox()
        Me.SuppressSlideTiming_cbox = New System.Windows.Forms.CheckBox()
        Me.CustomizedPlayerFiles_cbox = New System.Windows.Forms.CheckBox()
        Me.XarchiverPassword_verify_tbox = New System.Windows.Forms.TextBox()
        Me.PublishPointPassword_verify_tbox = New System.Windows.Forms.TextBox()
        Me.FTPAccountPassword_verify_tbox = New System.Windows.Forms.TextBox()
        Me.SMTPPassword_verify_tbox = New System.Windows.Forms.TextBox()
        Me.StreamPort1 = New System.Windows.Forms.TextBox()
        Me.FTPServerPort = New System.Windows.Forms.TextBox()
        Me.VerifySlideTransfers_cbox = New System.Windows.Forms.CheckBox()
        Me.UseCustomFiles_cbox = New System.Windows.Forms.CheckBox()
        Me.ProvideHeartBeat_cbox = New System.Windows.Forms.CheckBox()
        Me.CustomOverlayPath_btn = New System.Windows.Forms.Button()
        Me.TraceDebug_cbox = New System.Windows.Forms.CheckBox()
        Me.TraceRuntime_cbox = New System.Windows.Forms.CheckBox()
        Me.FlashServerPrefix_tbox = New System.Windows.Forms.TextBox()
        Me.AutoActivateExternalSource_cbox = New System.Windows.Forms.CheckBox()
        Me.GenerateMP3_cbox = New System.Windows.Forms.CheckBox()
        Me.UseFTPDelivery_cbox = New System.Windows.Forms.CheckBox()
        Me.AutoSlideVDESKTOP_cbox = New System.Windows.Forms.CheckBox()
        Me.LiveSmoothStreamingServer_tbox = New System.Windows.Forms.TextBox()
        Me.Deinterlace_dropdownlist = New System.Windows.Forms.ComboBox()
        Me.EnabledSilverlightButtons_tbox = New System.Windows.Forms.TextBox()
        Me.ExpressionProInstalled_cbox = New System.Windows.Forms.CheckBox()
        Me.EnableCustomStartSlide_cbox = New System.Windows.Forms.CheckBox()
        Me.lockstreamprefix_cbox = New System.Windows.Forms.CheckBox()
        Me.ActivateUserAccount_btn = New System.Windows.Forms.Button()
        Me.WebCaptionURL_tbox = New System.Windows.Forms.TextBox()
        Me.UseProgressPost_cbox = New System.Windows.Forms.CheckBox()
        Me.UseCaptionURLinPlayers_cbox = New System.Windows.Forms.CheckBox()
        Me.ExternalVideoWindow_cbox = New System.Windows.Forms.CheckBox()
        Me.smtpport_tbox = New System.Windows.Forms.TextBox()
        Me.SMTP_useTLS_cbox = New System.Windows.Forms.CheckBox()
        Me.EnableInputSwitching = New System.Windows.Forms.CheckBox()
        Me.CustomVideoInputSecond_tbox = New System.Windows.Forms.TextBox()
        Me.UseExpressionMixer_cbox = New System.Windows.Forms.CheckBox()
        Me.AudioInputLine_tbox = New System.Windows.Forms.TextBox()
        Me.StretchVideo_cbox = New System.Windows.Forms.CheckBox()
        Me.WebcastfromShareFolder_cbox = New System.Windows.Forms.CheckBox()
        Me.multicast_cbox = New System.Windows.Forms.CheckBox()
        Me.AutoCaptionOn_cbox = New System.Windows.Forms.CheckBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.CustomVideoFormat_tbox = New System.Windows.Forms.TextBox()
        Me.EncoderExclusive_cbox = New System.Windows.Forms.CheckBox()
        Me.DropDownListUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.Cancel = New System.Windows.Forms.Button()
        Me.Save = New System.Windows.Forms.Button()
        Me.OpenConfiguration = New System.Windows.Forms.OpenFileDialog()
        Me.BackupConfiguration = New System.Windows.Forms.SaveFileDialog()
        Me.Ftp = New EnterpriseDT.Net.Ftp.FTPConnection(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.User = New System.Windows.Forms.TabPage()
        Me.EncoderExclusive_label = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TraceRuntime_Label = New System.Windows.Forms.Label()
        Me.TraceDebug_label = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Act_as_server_tbox = New System.Windows.Forms.Label()
        Me.PreloadPowerPoint_label = New System.Windows.Forms.Label()
        Me.PullBroadcastAdapter = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DeviceSettings = New System.Windows.Forms.TabPage()
        Me.ResizeMode_label = New System.Windows.Forms.Label()
        Me.AudioInputLine_label = New System.Windows.Forms.Label()
        Me.UseExpressionMixer_label = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.ExternalVideoWindow_label = New System.Windows.Forms.Label()
        Me.AutoSlideVDESKTOP_label = New System.Windows.Forms.Label()
        Me.AutoActivateExternalSource_label = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.UseCustomFiles_label = New System.Windows.Forms.Label()
        Me.Deinterlace_lbl = New System.Windows.Forms.Label()
        Me.LockDeviceDetection_txt = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ServerSettings = New System.Windows.Forms.TabPage()
        Me.LiveSmoothStreamingPrefix_label = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Chat_Type_Label = New System.Windows.Forms.Label()
        Me.Chat_URL_label = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Xarchiver = New System.Windows.Forms.TabPage()
        Me.TestWebService_btn = New System.Windows.Forms.Button()
        Me.RetypePassword_ZenleRiaServer_label = New System.Windows.Forms.Label()
        Me.ObtainWMSSecurity_btn = New System.Windows.Forms.Button()
        Me.WebServiceAddress_txt = New System.Windows.Forms.Label()
        Me.UseZenleRiaWebService_label = New System.Windows.Forms.Label()
        Me.XarchiverPassword_lbl = New System.Windows.Forms.Label()
        Me.EmailWebcastURL_label = New System.Windows.Forms.Label()
        Me.PublishingSecurity = New System.Windows.Forms.TabPage()
        Me.RetypeWMSPassword_label = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.FTPAccount = New System.Windows.Forms.TabPage()
        Me.WebcastFromShareFolder_label = New System.Windows.Forms.Label()
        Me.UseFTP_label = New System.Windows.Forms.Label()
        Me.VerifySlideTransfers_label = New System.Windows.Forms.Label()
        Me.RetypePassword_FTP_label = New System.Windows.Forms.Label()
        Me.Use_Ftp_Subdirectory_lbl = New System.Windows.Forms.Label()
        Me.FTP_SubDirectory_Label = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.CheckFTPAccount_btn = New System.Windows.Forms.Button()
        Me.FTPPassword_label = New System.Windows.Forms.Label()
        Me.FTPUserName_label = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Local = New System.Windows.Forms.TabPage()
        Me.UseTLS_label = New System.Windows.Forms.Label()
        Me.smtpport_label = New System.Windows.Forms.Label()
        Me.RetypePassword_SMTP_Label = New System.Windows.Forms.Label()
        Me.SMTPPassword_label = New System.Windows.Forms.Label()
        Me.SMTPUsernam_label = New System.Windows.Forms.Label()
        Me.Local_Admin_Email_label = New System.Windows.Forms.Label()
        Me.Use_Local_SMTP_txt = New System.Windows.Forms.Label()
        Me.SMTP_Server_txt = New System.Windows.Forms.Label()
        Me.WebPlayer = New System.Windows.Forms.TabPage()
        Me.ForceCaptioningOn_label = New System.Windows.Forms.Label()
        Me.UseCaptionURLinPlayer_label = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.EnabledSilverightButtons_label = New System.Windows.Forms.Label()
        Me.GenerateMP3_label = New System.Windows.Forms.Label()
        Me.UseCustomPlayerFiles = New System.Windows.Forms.Label()
        Me.BypassSlideTiming_label = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Statuscode_tb = New System.Windows.Forms.Label()
        Me.StreamFolderDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.CustomOverlayBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.CopySettings_btn = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.User.SuspendLayout()
        Me.DeviceSettings.SuspendLayout()
        Me.ServerSettings.SuspendLayout()
        Me.Xarchiver.SuspendLayout()
        Me.PublishingSecurity.SuspendLayout()
        Me.FTPAccount.SuspendLayout()
        Me.Local.SuspendLayout()
        Me.WebPlayer.SuspendLayout()
        Me.SuspendLayout()
        '
        'StreamFolder
        '
        Me.StreamFolder.AcceptsReturn = True
        Me.StreamFolder.BackColor = System.Drawing.SystemColors.Window
        Me.StreamFolder.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.StreamFolder.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StreamFolder.ForeColor = System.Drawing.SystemColors.WindowText
        Me.StreamFolder.Location = New System.Drawing.Point(254, 48)
        Me.StreamFolder.MaxLength = 0
        Me.StreamFolder.Name = "StreamFolder"
        Me.StreamFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StreamFolder.Size = New System.Drawing.Size(179, 20)
        Me.StreamFolder.TabIndex = 2
        Me.StreamFolder.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.StreamFolder, "Local Session Folder (e.g. c:\streams\)")
        '
        'PushPull
        '
        Me.PushPull.BackColor = System.Drawing.SystemColors.Window
        Me.PushPull.Cursor = System.Windows.Forms.Cursors.Default
        Me.PushPull.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PushPull.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PushPull.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PushPull.Items.AddRange(New Object() {"Push", "Pull"})
        Me.PushPull.Location = New System.Drawing.Point(169, 260)
        Me.PushPull.Name = "PushPull"
        Me.PushPull.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PushPull.Size = New System.Drawing.Size(72, 22)
        Me.PushPull.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.PushPull, "Identifies if Live Session will use Push or Pull streaming transport")
        '
        'PushServer
        '
        Me.PushServer.AcceptsReturn = True
        Me.PushServer.BackColor = System.Drawing.SystemColors.Window
        Me.PushServer.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PushServer.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PushServer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PushServer.Location = New System.Drawing.Point(188, 42)
        Me.PushServer.MaxLength = 0
        Me.PushServer.Name = "PushServer"
        Me.PushServer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PushServer.Size = New System.Drawing.Size(303, 20)
        Me.PushServer.TabIndex = 2
        Me.PushServer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.PushServer, "Streaming server address")
        '
        'LiveWebcast
        '
        Me.LiveWebcast.BackColor = System.Drawing.SystemColors.Control
        Me.LiveWebcast.Cursor = System.Windows.Forms.Cursors.Default
        Me.LiveWebcast.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LiveWebcast.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LiveWebcast.Location = New System.Drawing.Point(240, 84)
        Me.LiveWebcast.Name = "LiveWebcast"
        Me.LiveWebcast.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LiveWebcast.Size = New System.Drawing.Size(15, 15)
        Me.LiveWebcast.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.LiveWebcast, "Enable/Disable Live Webcasting as Default")
        Me.LiveWebcast.UseVisualStyleBackColor = False
        '
        'UserName
        '
        Me.UserName.AcceptsReturn = True
        Me.UserName.BackColor = System.Drawing.SystemColors.Window
        Me.UserName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.UserName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.UserName.Location = New System.Drawing.Point(254, 14)
        Me.UserName.MaxLength = 0
        Me.UserName.Name = "UserName"
        Me.UserName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UserName.Size = New System.Drawing.Size(179, 20)
        Me.UserName.TabIndex = 1
        Me.UserName.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.UserName, "Default Username")
        '
        'CustomVideoInput
        '
        Me.CustomVideoInput.AcceptsReturn = True
        Me.CustomVideoInput.BackColor = System.Drawing.SystemColors.Window
        Me.CustomVideoInput.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.CustomVideoInput.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CustomVideoInput.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CustomVideoInput.Location = New System.Drawing.Point(487, 57)
        Me.CustomVideoInput.MaxLength = 0
        Me.CustomVideoInput.Name = "CustomVideoInput"
        Me.CustomVideoInput.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CustomVideoInput.Size = New System.Drawing.Size(21, 20)
        Me.CustomVideoInput.TabIndex = 1
        Me.CustomVideoInput.Text = "0"
        Me.CustomVideoInput.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.CustomVideoInput, "Enables a custom input setting for certain video capture cards")
        '
        'StreamingPrefix
        '
        Me.StreamingPrefix.AcceptsReturn = True
        Me.StreamingPrefix.BackColor = System.Drawing.SystemColors.Window
        Me.StreamingPrefix.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.StreamingPrefix.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StreamingPrefix.ForeColor = System.Drawing.SystemColors.WindowText
        Me.StreamingPrefix.Location = New System.Drawing.Point(188, 73)
        Me.StreamingPrefix.MaxLength = 0
        Me.StreamingPrefix.Name = "StreamingPrefix"
        Me.StreamingPrefix.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StreamingPrefix.Size = New System.Drawing.Size(303, 20)
        Me.StreamingPrefix.TabIndex = 3
        Me.StreamingPrefix.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.StreamingPrefix, "Live Streaming Prefix")
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Button1.BackgroundImage = CType(resources.GetObject("Button1.BackgroundImage"), System.Drawing.Image)
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(440, 45)
        Me.Button1.Name = "Button1"
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(27, 27)
        Me.Button1.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.Button1, "Select the Webcast Archive Folder")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'adapters
        '
        Me.adapters.BackColor = System.Drawing.SystemColors.Window
        Me.adapters.Cursor = System.Windows.Forms.Cursors.Default
        Me.adapters.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.adapters.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.adapters.ForeColor = System.Drawing.SystemColors.WindowText
        Me.adapters.Location = New System.Drawing.Point(330, 261)
        Me.adapters.Name = "adapters"
        Me.adapters.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.adapters.Size = New System.Drawing.Size(230, 22)
        Me.adapters.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.adapters, "Network Address of Pull Adapter")
        '
        'PostDelivery_textbox
        '
        Me.PostDelivery_textbox.AcceptsReturn = True
        Me.PostDelivery_textbox.BackColor = System.Drawing.SystemColors.Window
        Me.PostDelivery_textbox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PostDelivery_textbox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PostDelivery_textbox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PostDelivery_textbox.Location = New System.Drawing.Point(188, 134)
        Me.PostDelivery_textbox.MaxLength = 0
        Me.PostDelivery_textbox.Name = "PostDelivery_textbox"
        Me.PostDelivery_textbox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PostDelivery_textbox.Size = New System.Drawing.Size(271, 20)
        Me.PostDelivery_textbox.TabIndex = 4
        Me.PostDelivery_textbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.PostDelivery_textbox, "Post Delivery Prefix")
        '
        'WebRoot_textbox
        '
        Me.WebRoot_textbox.AcceptsReturn = True
        Me.WebRoot_textbox.BackColor = System.Drawing.SystemColors.Window
        Me.WebRoot_textbox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.WebRoot_textbox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WebRoot_textbox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.WebRoot_textbox.Location = New System.Drawing.Point(188, 198)
        Me.WebRoot_textbox.MaxLength = 0
        Me.WebRoot_textbox.Name = "WebRoot_textbox"
        Me.WebRoot_textbox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WebRoot_textbox.Size = New System.Drawing.Size(385, 20)
        Me.WebRoot_textbox.TabIndex = 5
        Me.WebRoot_textbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.WebRoot_textbox, "Web Root URL ")
        '
        'EmailWebcastLink_checkbox
        '
        Me.EmailWebcastLink_checkbox.AutoSize = True
        Me.EmailWebcastLink_checkbox.Location = New System.Drawing.Point(244, 89)
        Me.EmailWebcastLink_checkbox.Name = "EmailWebcastLink_checkbox"
        Me.EmailWebcastLink_checkbox.Size = New System.Drawing.Size(15, 14)
        Me.EmailWebcastLink_checkbox.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.EmailWebcastLink_checkbox, "Enable/Disable ZenleRia Server Emailing")
        Me.EmailWebcastLink_checkbox.UseVisualStyleBackColor = True
        '
        'PublishPointUserName_tbox
        '
        Me.PublishPointUserName_tbox.AcceptsReturn = True
        Me.PublishPointUserName_tbox.BackColor = System.Drawing.SystemColors.Window
        Me.PublishPointUserName_tbox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PublishPointUserName_tbox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PublishPointUserName_tbox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PublishPointUserName_tbox.Location = New System.Drawing.Point(255, 29)
        Me.PublishPointUserName_tbox.MaxLength = 0
        Me.PublishPointUserName_tbox.Name = "PublishPointUserName_tbox"
        Me.PublishPointUserName_tbox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PublishPointUserName_tbox.Size = New System.Drawing.Size(230, 20)
        Me.PublishPointUserName_tbox.TabIndex = 1
        Me.PublishPointUserName_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.PublishPointUserName_tbox, "Publshing Point Username")
        '
        'PublishPointPassword_tbox
        '
        Me.PublishPointPassword_tbox.AcceptsReturn = True
        Me.PublishPointPassword_tbox.BackColor = System.Drawing.SystemColors.Window
        Me.PublishPointPassword_tbox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PublishPointPassword_tbox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PublishPointPassword_tbox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PublishPointPassword_tbox.Location = New System.Drawing.Point(255, 61)
        Me.PublishPointPassword_tbox.MaxLength = 0
        Me.PublishPointPassword_tbox.Name = "PublishPointPassword_tbox"
        Me.PublishPointPassword_tbox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PublishPointPassword_tbox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PublishPointPassword_tbox.Size = New System.Drawing.Size(230, 20)
        Me.PublishPointPassword_tbox.TabIndex = 2
        Me.PublishPointPassword_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.PublishPointPassword_tbox, "Publishing Point Password")
        '
        'PublishPointRealm_tbox
        '
        Me.PublishPointRealm_tbox.AcceptsReturn = True
        Me.PublishPointRealm_tbox.BackColor = System.Drawing.SystemColors.Window
        Me.PublishPointRealm_tbox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PublishPointRealm_tbox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PublishPointRealm_tbox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PublishPointRealm_tbox.Location = New System.Drawing.Point(255, 124)
        Me.PublishPointRealm_tbox.MaxLength = 0
        Me.PublishPointRealm_tbox.Name = "PublishPointRealm_tbox"
        Me.PublishPointRealm_tbox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PublishPointRealm_tbox.Size = New System.Drawing.Size(230, 20)
        Me.PublishPointRealm_tbox.TabIndex = 4
        Me.PublishPointRealm_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.PublishPointRealm_tbox, "Publishing Point Realm")
        '
        'PublishPointSite_tbox
        '
        Me.PublishPointSite_tbox.AcceptsReturn = True
        Me.PublishPointSite_tbox.BackColor = System.Drawing.SystemColors.Window
        Me.PublishPointSite_tbox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PublishPointSite_tbox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PublishPointSite_tbox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PublishPointSite_tbox.Location = New System.Drawing.Point(255, 156)
        Me.PublishPointSite_tbox.MaxLength = 0
        Me.PublishPointSite_tbox.Name = "PublishPointSite_tbox"
        Me.PublishPointSite_tbox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PublishPointSite_tbox.Size = New System.Drawing.Size(230, 20)
        Me.PublishPointSite_tbox.TabIndex = 5
        Me.PublishPointSite_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.PublishPointSite_tbox, "Publishing Point Site")
        '
        'PublishPointFlags_tbox
        '
        Me.PublishPointFlags_tbox.AcceptsReturn = True
        Me.PublishPointFlags_tbox.BackColor = System.Drawing.SystemColors.Window
        Me.PublishPointFlags_tbox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PublishPointFlags_tbox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PublishPointFlags_tbox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PublishPointFlags_tbox.Location = New System.Drawing.Point(255, 187)
        Me.PublishPointFlags_tbox.MaxLength = 0
        Me.PublishPointFlags_tbox.Name = "PublishPointFlags_tbox"
        Me.PublishPointFlags_tbox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PublishPointFlags_tbox.Size = New System.Drawing.Size(37, 20)
        Me.PublishPointFlags_tbox.TabIndex = 6
        Me.PublishPointFlags_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.PublishPointFlags_tbox, "Publishing Point Flags (e.g. 2)")
        '
        'FTPAccount_tbox
        '
        Me.FTPAccount_tbox.AcceptsReturn = True
        Me.FTPAccount_tbox.BackColor = System.Drawing.SystemColors.Window
        Me.FTPAccount_tbox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.FTPAccount_tbox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FTPAccount_tbox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FTPAccount_tbox.Location = New System.Drawing.Point(230, 64)
        Me.FTPAccount_tbox.MaxLength = 0
        Me.FTPAccount_tbox.Name = "FTPAccount_tbox"
        Me.FTPAccount_tbox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FTPAccount_tbox.Size = New System.Drawing.Size(223, 20)
        Me.FTPAccount_tbox.TabIndex = 3
        Me.FTPAccount_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.FTPAccount_tbox, "FTP Username")
        '
        'FTPAccountPassword_tbox
        '
        Me.FTPAccountPassword_tbox.AcceptsReturn = True
        Me.FTPAccountPassword_tbox.BackColor = System.Drawing.SystemColors.Window
        Me.FTPAccountPassword_tbox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.FTPAccountPassword_tbox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FTPAccountPassword_tbox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FTPAccountPassword_tbox.Location = New System.Drawing.Point(230, 92)
        Me.FTPAccountPassword_tbox.MaxLength = 0
        Me.FTPAccountPassword_tbox.Name = "FTPAccountPassword_tbox"
        Me.FTPAccountPassword_tbox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.FTPAccountPassword_tbox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FTPAccountPassword_tbox.Size = New System.Drawing.Size(223, 20)
        Me.FTPAccountPassword_tbox.TabIndex = 4
        Me.FTPAccountPassword_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.FTPAccountPassword_tbox, "FTP Account Password")
        '
        'PreloadPowerPoint_cbox
        '
        Me.PreloadPowerPoint_cbox.BackColor = System.Drawing.SystemColors.Control
        Me.PreloadPowerPoint_cbox.Cursor = System.Windows.Forms.Cursors.Default
        Me.PreloadPowerPoint_cbox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PreloadPowerPoint_cbox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PreloadPowerPoint_cbox.Location = New System.Drawing.Point(452, 84)
        Me.PreloadPowerPoint_cbox.Name = "PreloadPowerPoint_cbox"
        Me.PreloadPowerPoint_cbox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PreloadPowerPoint_cbox.Size = New System.Drawing.Size(15, 15)
        Me.PreloadPowerPoint_cbox.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.PreloadPowerPoint_cbox, "Preload PowerPoint (Improves PPT Load Times)")
        Me.PreloadPowerPoint_cbox.UseVisualStyleBackColor = False
        '
        'DisableAudioPreviewingYesNo
        '
        Me.DisableAudioPreviewingYesNo.AutoSize = True
        Me.DisableAudioPreviewingYesNo.Location = New System.Drawing.Point(194, 200)
        Me.DisableAudioPreviewingYesNo.Name = "DisableAudioPreviewingYesNo"
        Me.DisableAudioPreviewingYesNo.Size = New System.Drawing.Size(15, 14)
        Me.DisableAudioPreviewingYesNo.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.DisableAudioPreviewingYesNo, "Use DV/HDMI Audio Source (VU Meters will be disabled)")
        Me.DisableAudioPreviewingYesNo.UseVisualStyleBackColor = True
        '
        'XarchiverPassword_tbox
        '
        Me.XarchiverPassword_tbox.AcceptsReturn = True
        Me.XarchiverPassword_tbox.BackColor = System.Drawing.SystemColors.Window
        Me.XarchiverPassword_tbox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.XarchiverPassword_tbox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XarchiverPassword_tbox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.XarchiverPassword_tbox.Location = New System.Drawing.Point(244, 19)
        Me.XarchiverPassword_tbox.MaxLength = 0
        Me.XarchiverPassword_tbox.Name = "XarchiverPassword_tbox"
        Me.XarchiverPassword_tbox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.XarchiverPassword_tbox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.XarchiverPassword_tbox.Size = New System.Drawing.Size(129, 20)
        Me.XarchiverPassword_tbox.TabIndex = 1
        Me.XarchiverPassword_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.XarchiverPassword_tbox, "ZenleRia Server Password ")
        '
        'LockDeviceDetection_cbox
        '
        Me.LockDeviceDetection_cbox.AutoSize = True
        Me.LockDeviceDetection_cbox.Location = New System.Drawing.Point(520, 93)
        Me.LockDeviceDetection_cbox.Name = "LockDeviceDetection_cbox"
        Me.LockDeviceDetection_cbox.Size = New System.Drawing.Size(15, 14)
        Me.LockDeviceDetection_cbox.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.LockDeviceDetection_cbox, "Enable/Disable Device Detection")
        Me.LockDeviceDetection_cbox.UseVisualStyleBackColor = True
        '
        'UseWebService_checkbox
        '
        Me.UseWebService_checkbox.AutoSize = True
        Me.UseWebService_checkbox.Location = New System.Drawing.Point(244, 124)
        Me.UseWebService_checkbox.Name = "UseWebService_checkbox"
        Me.UseWebService_checkbox.Size = New System.Drawing.Size(15, 14)
        Me.UseWebService_checkbox.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.UseWebService_checkbox, "Enable/Disable ZenleRia Server Web Service")
        Me.UseWebService_checkbox.UseVisualStyleBackColor = True
        '
        'WebServiceAddress_tbox
        '
        Me.WebServiceAddress_tbox.AcceptsReturn = True
        Me.WebServiceAddress_tbox.BackColor = System.Drawing.SystemColors.Window
        Me.WebServiceAddress_tbox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.WebServiceAddress_tbox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WebServiceAddress_tbox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.WebServiceAddress_tbox.Location = New System.Drawing.Point(12, 176)
        Me.WebServiceAddress_tbox.MaxLength = 0
        Me.WebServiceAddress_tbox.Name = "WebServiceAddress_tbox"
        Me.WebServiceAddress_tbox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WebServiceAddress_tbox.Size = New System.Drawing.Size(498, 20)
        Me.WebServiceAddress_tbox.TabIndex = 8
        Me.WebServiceAddress_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.WebServiceAddress_tbox, "Address of ZenleRia Server Web Service")
        '
        'FTPServer
        '
        Me.FTPServer.AcceptsReturn = True
        Me.FTPServer.BackColor = System.Drawing.SystemColors.Window
        Me.FTPServer.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.FTPServer.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FTPServer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FTPServer.Location = New System.Drawing.Point(230, 9)
        Me.FTPServer.MaxLength = 0
        Me.FTPServer.Name = "FTPServer"
        Me.FTPServer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FTPServer.Size = New System.Drawing.Size(225, 20)
        Me.FTPServer.TabIndex = 1
        Me.FTPServer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.FTPServer, "FTP server address")
        '
        'deinterlace_cbox
        '
        Me.deinterlace_cbox.AutoSize = True
        Me.deinterlace_cbox.Location = New System.Drawing.Point(194, 27)
        Me.deinterlace_cbox.Name = "deinterlace_cbox"
        Me.deinterlace_cbox.Size = New System.Drawing.Size(15, 14)
        Me.deinterlace_cbox.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.deinterlace_cbox, "Enable/Disable Video Deinterlacing")
        Me.deinterlace_cbox.UseVisualStyleBackColor = True
        '
        'UseLocalSMPT_cbox
        '
        Me.UseLocalSMPT_cbox.AutoSize = True
        Me.UseLocalSMPT_cbox.Location = New System.Drawing.Point(286, 20)
        Me.UseLocalSMPT_cbox.Name = "UseLocalSMPT_cbox"
        Me.UseLocalSMPT_cbox.Size = New System.Drawing.Size(15, 14)
        Me.UseLocalSMPT_cbox.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.UseLocalSMPT_cbox, "Enable/Disable Local SMTP")
        Me.UseLocalSMPT_cbox.UseVisualStyleBackColor = True
        '
        'SMTPServer_tbox
        '
        Me.SMTPServer_tbox.AcceptsReturn = True
        Me.SMTPServer_tbox.BackColor = System.Drawing.SystemColors.Window
        Me.SMTPServer_tbox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SMTPServer_tbox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SMTPServer_tbox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SMTPServer_tbox.Location = New System.Drawing.Point(286, 47)
        Me.SMTPServer_tbox.MaxLength = 0
        Me.SMTPServer_tbox.Name = "SMTPServer_tbox"
        Me.SMTPServer_tbox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SMTPServer_tbox.Size = New System.Drawing.Size(167, 20)
        Me.SMTPServer_tbox.TabIndex = 2
        Me.SMTPServer_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.SMTPServer_tbox, "Address of SMTP Server")
        '
        'RunAsServer_cbox
        '
        Me.RunAsServer_cbox.AutoSize = True
        Me.RunAsServer_cbox.Location = New System.Drawing.Point(452, 120)
        Me.RunAsServer_cbox.Name = "RunAsServer_cbox"
        Me.RunAsServer_cbox.Size = New System.Drawing.Size(15, 14)
        Me.RunAsServer_cbox.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.RunAsServer_cbox, "Run ZenleRia Studio as a Local Server")
        Me.RunAsServer_cbox.UseVisualStyleBackColor = True
        '
        'LocalAdminEmail_tbox
        '
        Me.LocalAdminEmail_tbox.AcceptsReturn = True
        Me.LocalAdminEmail_tbox.BackColor = System.Drawing.SystemColors.Window
        Me.LocalAdminEmail_tbox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LocalAdminEmail_tbox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LocalAdminEmail_tbox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LocalAdminEmail_tbox.Location = New System.Drawing.Point(286, 209)
        Me.LocalAdminEmail_tbox.MaxLength = 0
        Me.LocalAdminEmail_tbox.Name = "LocalAdminEmail_tbox"
        Me.LocalAdminEmail_tbox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LocalAdminEmail_tbox.Size = New System.Drawing.Size(167, 20)
        Me.LocalAdminEmail_tbox.TabIndex = 6
        Me.LocalAdminEmail_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.LocalAdminEmail_tbox, "Email Address of Local Administrator")
        '
        'FTPSubDirect_tbox
        '
        Me.FTPSubDirect_tbox.AcceptsReturn = True
        Me.FTPSubDirect_tbox.BackColor = System.Drawing.SystemColors.Window
        Me.FTPSubDirect_tbox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.FTPSubDirect_tbox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FTPSubDirect_tbox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FTPSubDirect_tbox.Location = New System.Drawing.Point(230, 179)
        Me.FTPSubDirect_tbox.MaxLength = 0
        Me.FTPSubDirect_tbox.Name = "FTPSubDirect_tbox"
        Me.FTPSubDirect_tbox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FTPSubDirect_tbox.Size = New System.Drawing.Size(223, 20)
        Me.FTPSubDirect_tbox.TabIndex = 7
        Me.FTPSubDirect_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.FTPSubDirect_tbox, "FTP Subdirectory")
        '
        'UseFTPSubdirect_Cbox
        '
        Me.UseFTPSubdirect_Cbox.AutoSize = True
        Me.UseFTPSubdirect_Cbox.Location = New System.Drawing.Point(230, 153)
        Me.UseFTPSubdirect_Cbox.Name = "UseFTPSubdirect_Cbox"
        Me.UseFTPSubdirect_Cbox.Size = New System.Drawing.Size(15, 14)
        Me.UseFTPSubdirect_Cbox.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.UseFTPSubdirect_Cbox, "Use an FTP Subdirectory")
        Me.UseFTPSubdirect_Cbox.UseVisualStyleBackColor = True
        '
        'Chat_URL_tbox
        '
        Me.Chat_URL_tbox.AcceptsReturn = True
        Me.Chat_URL_tbox.BackColor = System.Drawing.SystemColors.Window
        Me.Chat_URL_tbox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Chat_URL_tbox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chat_URL_tbox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Chat_URL_tbox.Location = New System.Drawing.Point(188, 233)
        Me.Chat_URL_tbox.MaxLength = 0
        Me.Chat_URL_tbox.Name = "Chat_URL_tbox"
        Me.Chat_URL_tbox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Chat_URL_tbox.Size = New System.Drawing.Size(385, 20)
        Me.Chat_URL_tbox.TabIndex = 6
        Me.Chat_URL_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Chat_URL_tbox, "Custom Chat URL")
        '
        'Chat_Type_DropBox
        '
        Me.Chat_Type_DropBox.BackColor = System.Drawing.SystemColors.Window
        Me.Chat_Type_DropBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.Chat_Type_DropBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Chat_Type_DropBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chat_Type_DropBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Chat_Type_DropBox.Items.AddRange(New Object() {"ASP", "None", "URL"})
        Me.Chat_Type_DropBox.Location = New System.Drawing.Point(188, 266)
        Me.Chat_Type_DropBox.Name = "Chat_Type_DropBox"
        Me.Chat_Type_DropBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Chat_Type_DropBox.Size = New System.Drawing.Size(72, 22)
        Me.Chat_Type_DropBox.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.Chat_Type_DropBox, "Identifies if Chat System Uses ASP/URL or None")
        '
        'SavePNGBitmaps_cbox
        '
        Me.SavePNGBitmaps_cbox.AutoSize = True
        Me.SavePNGBitmaps_cbox.Location = New System.Drawing.Point(520, 235)
        Me.SavePNGBitmaps_cbox.Name = "SavePNGBitmaps_cbox"
        Me.SavePNGBitmaps_cbox.Size = New System.Drawing.Size(15, 14)
        Me.SavePNGBitmaps_cbox.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.SavePNGBitmaps_cbox, "Save PNG Bitmaps (HQ Capture)")
        Me.SavePNGBitmaps_cbox.UseVisualStyleBackColor = True
        '
        'SaveWebcastLog_cbox
        '
        Me.SaveWebcastLog_cbox.AutoSize = True
        Me.SaveWebcastLog_cbox.Location = New System.Drawing.Point(240, 120)
        Me.SaveWebcastLog_cbox.Name = "SaveWebcastLog_cbox"
        Me.SaveWebcastLog_cbox.Size = New System.Drawing.Size(15, 14)
        Me.SaveWebcastLog_cbox.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.SaveWebcastLog_cbox, "Save Webcast Log")
        Me.SaveWebcastLog_cbox.UseVisualStyleBackColor = True
        '
        'SMTPUsername_tbox
        '
        Me.SMTPUsername_tbox.AcceptsReturn = True
        Me.SMTPUsername_tbox.BackColor = System.Drawing.SystemColors.Window
        Me.SMTPUsername_tbox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SMTPUsername_tbox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SMTPUsername_tbox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SMTPUsername_tbox.Location = New System.Drawing.Point(286, 79)
        Me.SMTPUsername_tbox.MaxLength = 0
        Me.SMTPUsername_tbox.Name = "SMTPUsername_tbox"
        Me.SMTPUsername_tbox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SMTPUsername_tbox.Size = New System.Drawing.Size(167, 20)
        Me.SMTPUsername_tbox.TabIndex = 3
        Me.SMTPUsername_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.SMTPUsername_tbox, "SMTP Username")
        '
        'SMTPPassword_tbox
        '
        Me.SMTPPassword_tbox.AcceptsReturn = True
        Me.SMTPPassword_tbox.BackColor = System.Drawing.SystemColors.Window
        Me.SMTPPassword_tbox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SMTPPassword_tbox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SMTPPassword_tbox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SMTPPassword_tbox.Location = New System.Drawing.Point(286, 113)
        Me.SMTPPassword_tbox.MaxLength = 0
        Me.SMTPPassword_tbox.Name = "SMTPPassword_tbox"
        Me.SMTPPassword_tbox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.SMTPPassword_tbox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SMTPPassword_tbox.Size = New System.Drawing.Size(167, 20)
        Me.SMTPPassword_tbox.TabIndex = 4
        Me.SMTPPassword_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.SMTPPassword_tbox, "SMTP Password")
        '
        'Check_SMTP_Button
        '
        Me.Check_SMTP_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Check_SMTP_Button.BackgroundImage = CType(resources.GetObject("Check_SMTP_Button.BackgroundImage"), System.Drawing.Image)
        Me.Check_SMTP_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Check_SMTP_Button.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check_SMTP_Button.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check_SMTP_Button.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check_SMTP_Button.Location = New System.Drawing.Point(216, 251)
        Me.Check_SMTP_Button.Name = "Check_SMTP_Button"
        Me.Check_SMTP_Button.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check_SMTP_Button.Size = New System.Drawing.Size(182, 31)
        Me.Check_SMTP_Button.TabIndex = 7
        Me.Check_SMTP_Button.Text = "Test the SMTP Account"
        Me.ToolTip1.SetToolTip(Me.Check_SMTP_Button, "Verify the SMTP Account is Valid and Operational")
        Me.Check_SMTP_Button.UseVisualStyleBackColor = True
        '
        'ByPassWVXUpload_cbox
        '
        Me.ByPassWVXUpload_cbox.AutoSize = True
        Me.ByPassWVXUpload_cbox.Location = New System.Drawing.Point(503, 46)
        Me.ByPassWVXUpload_cbox.Name = "ByPassWVXUpload_cbox"
        Me.ByPassWVXUpload_cbox.Size = New System.Drawing.Size(15, 14)
        Me.ByPassWVXUpload_cbox.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.ByPassWVXUpload_cbox, "Bypass Uploading of WVX and Stream pointer files")
        Me.ByPassWVXUpload_cbox.UseVisualStyleBackColor = True
        '
        'SilverlightSkin_Tbox
        '
        Me.SilverlightSkin_Tbox.AcceptsReturn = True
        Me.SilverlightSkin_Tbox.BackColor = System.Drawing.SystemColors.Window
        Me.SilverlightSkin_Tbox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SilverlightSkin_Tbox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SilverlightSkin_Tbox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SilverlightSkin_Tbox.Location = New System.Drawing.Point(244, 44)
        Me.SilverlightSkin_Tbox.MaxLength = 0
        Me.SilverlightSkin_Tbox.Name = "SilverlightSkin_Tbox"
        Me.SilverlightSkin_Tbox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SilverlightSkin_Tbox.Size = New System.Drawing.Size(48, 20)
        Me.SilverlightSkin_Tbox.TabIndex = 1
        Me.SilverlightSkin_Tbox.Text = "000000"
        Me.SilverlightSkin_Tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.SilverlightSkin_Tbox, "Silverlight Skin (Default is 1)")
        '
        'SuppressSlideTiming_cbox
        '
        Me.SuppressSlideTiming_cbox.AutoSize = True
        Me.SuppressSlideTiming_cbox.Location = New System.Drawing.Point(503, 83)
        Me.SuppressSlideTiming_cbox.Name = "SuppressSlideTiming_cbox"
        Me.SuppressSlideTiming_cbox.Size = New System.Drawing.Size(15, 14)
        Me.SuppressSlideTiming_cbox.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.SuppressSlideTiming_cbox, "Suppresses Slide Timings")
        Me.SuppressSlideTiming_cbox.UseVisualStyleBackColor = True
        '
        'CustomizedPlayerFiles_cbox
        '
        Me.CustomizedPlayerFiles_cbox.AutoSize = True
        Me.CustomizedPlayerFiles_cbox.Location = New System.Drawing.Point(503, 120)
        Me.CustomizedPlayerFiles_cbox.Name = "CustomizedPlayerFiles_cbox"
        Me.CustomizedPlayerFiles_cbox.Size = New System.Drawing.Size(15, 14)
        Me.CustomizedPlayerFiles_cbox.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.CustomizedPlayerFiles_cbox, "Use Custom Player Directory")
        Me.CustomizedPlayerFiles_cbox.UseVisualStyleBackColor = True
        '
        'XarchiverPassword_verify_tbox
        '
        Me.XarchiverPassword_verify_tbox.AcceptsReturn = True
        Me.XarchiverPassword_verify_tbox.BackColor = System.Drawing.SystemColors.Window
        Me.XarchiverPassword_verify_tbox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.XarchiverPassword_verify_tbox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XarchiverPassword_verify_tbox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.XarchiverPassword_verify_tbox.Location = New System.Drawing.Point(244, 52)
        Me.XarchiverPassword_verify_tbox.MaxLength = 0
        Me.XarchiverPassword_verify_tbox.Name = "XarchiverPassword_verify_tbox"
        Me.XarchiverPassword_verify_tbox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.XarchiverPassword_verify_tbox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.XarchiverPassword_verify_tbox.Size = New System.Drawing.Size(129, 20)
        Me.XarchiverPassword_verify_tbox.TabIndex = 2
        Me.XarchiverPassword_verify_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.XarchiverPassword_verify_tbox, "ZenleRia Server Password  (Retype)")
        '
        'PublishPointPassword_verify_tbox
        '
        Me.PublishPointPassword_verify_tbox.AcceptsReturn = True
        Me.PublishPointPassword_verify_tbox.BackColor = System.Drawing.SystemColors.Window
        Me.PublishPointPassword_verify_tbox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PublishPointPassword_verify_tbox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PublishPointPassword_verify_tbox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PublishPointPassword_verify_tbox.Location = New System.Drawing.Point(255, 92)
        Me.PublishPointPassword_verify_tbox.MaxLength = 0
        Me.PublishPointPassword_verify_tbox.Name = "PublishPointPassword_verify_tbox"
        Me.PublishPointPassword_verify_tbox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PublishPointPassword_verify_tbox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PublishPointPassword_verify_tbox.Size = New System.Drawing.Size(230, 20)
        Me.PublishPointPassword_verify_tbox.TabIndex = 3
        Me.PublishPointPassword_verify_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.PublishPointPassword_verify_tbox, "Publishing Point Password (Retype)")
        '
        'FTPAccountPassword_verify_tbox
        '
        Me.FTPAccountPassword_verify_tbox.AcceptsReturn = True
        Me.FTPAccountPassword_verify_tbox.BackColor = System.Drawing.SystemColors.Window
        Me.FTPAccountPassword_verify_tbox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.FTPAccountPassword_verify_tbox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FTPAccountPassword_verify_tbox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FTPAccountPassword_verify_tbox.Location = New System.Drawing.Point(230, 122)
        Me.FTPAccountPassword_verify_tbox.MaxLength = 0
        Me.FTPAccountPassword_verify_tbox.Name = "FTPAccountPassword_verify_tbox"
        Me.FTPAccountPassword_verify_tbox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.FTPAccountPassword_verify_tbox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FTPAccountPassword_verify_tbox.Size = New System.Drawing.Size(223, 20)
        Me.FTPAccountPassword_verify_tbox.TabIndex = 5
        Me.FTPAccountPassword_verify_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.FTPAccountPassword_verify_tbox, "FTP Account Password (Retype)")
        '
        'SMTPPassword_verify_tbox
        '
        Me.SMTPPassword_verify_tbox.AcceptsReturn = True
        Me.SMTPPassword_verify_tbox.BackColor = System.Drawing.SystemColors.Window
        Me.SMTPPassword_verify_tbox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SMTPPassword_verify_tbox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SMTPPassword_verify_tbox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SMTPPassword_verify_tbox.Location = New System.Drawing.Point(286, 145)
        Me.SMTPPassword_verify_tbox.MaxLength = 0
        Me.SMTPPassword_verify_tbox.Name = "SMTPPassword_verify_tbox"
        Me.SMTPPassword_verify_tbox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.SMTPPassword_verify_tbox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SMTPPassword_verify_tbox.Size = New System.Drawing.Size(167, 20)
        Me.SMTPPassword_verify_tbox.TabIndex = 5
        Me.SMTPPassword_verify_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.SMTPPassword_verify_tbox, "SMTP Password (Retype)")
        '
        'StreamPort1
        '
        Me.StreamPort1.AcceptsReturn = True
        Me.StreamPort1.BackColor = System.Drawing.SystemColors.Window
        Me.StreamPort1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.StreamPort1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StreamPort1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.StreamPort1.Location = New System.Drawing.Point(188, 11)
        Me.StreamPort1.MaxLength = 0
        Me.StreamPort1.Name = "StreamPort1"
        Me.StreamPort1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StreamPort1.Size = New System.Drawing.Size(65, 20)
        Me.StreamPort1.TabIndex = 1
        Me.StreamPort1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.StreamPort1, "Pull Distribution Port (e.g. 1079)")
        '
        'FTPServerPort
        '
        Me.FTPServerPort.AcceptsReturn = True
        Me.FTPServerPort.BackColor = System.Drawing.SystemColors.Window
        Me.FTPServerPort.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.FTPServerPort.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FTPServerPort.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FTPServerPort.Location = New System.Drawing.Point(230, 36)
        Me.FTPServerPort.MaxLength = 0
        Me.FTPServerPort.Name = "FTPServerPort"
        Me.FTPServerPort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FTPServerPort.Size = New System.Drawing.Size(65, 20)
        Me.FTPServerPort.TabIndex = 2
        Me.FTPServerPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.FTPServerPort, "FTP Server Port (e.g. 21)")
        '
        'VerifySlideTransfers_cbox
        '
        Me.VerifySlideTransfers_cbox.AutoSize = True
        Me.VerifySlideTransfers_cbox.Location = New System.Drawing.Point(230, 214)
        Me.VerifySlideTransfers_cbox.Name = "VerifySlideTransfers_cbox"
        Me.VerifySlideTransfers_cbox.Size = New System.Drawing.Size(15, 14)
        Me.VerifySlideTransfers_cbox.TabIndex = 72
        Me.ToolTip1.SetToolTip(Me.VerifySlideTransfers_cbox, "Verify Slide Transfers")
        Me.VerifySlideTransfers_cbox.UseVisualStyleBackColor = True
        '
        'UseCustomFiles_cbox
        '
        Me.UseCustomFiles_cbox.AutoSize = True
        Me.UseCustomFiles_cbox.Location = New System.Drawing.Point(194, 272)
        Me.UseCustomFiles_cbox.Name = "UseCustomFiles_cbox"
        Me.UseCustomFiles_cbox.Size = New System.Drawing.Size(15, 14)
        Me.UseCustomFiles_cbox.TabIndex = 63
        Me.ToolTip1.SetToolTip(Me.UseCustomFiles_cbox, "Use Custom Overlay")
        Me.UseCustomFiles_cbox.UseVisualStyleBackColor = True
        '
        'ProvideHeartBeat_cbox
        '
        Me.ProvideHeartBeat_cbox.AutoSize = True
        Me.ProvideHeartBeat_cbox.Location = New System.Drawing.Point(520, 273)
        Me.ProvideHeartBeat_cbox.Name = "ProvideHeartBeat_cbox"
        Me.ProvideHeartBeat_cbox.Size = New System.Drawing.Size(15, 14)
        Me.ProvideHeartBeat_cbox.TabIndex = 66
        Me.ToolTip1.SetToolTip(Me.ProvideHeartBeat_cbox, "Provide (Audible) Heartbeat")
        Me.ProvideHeartBeat_cbox.UseVisualStyleBackColor = True
        '
        'CustomOverlayPath_btn
        '
        Me.CustomOverlayPath_btn.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.CustomOverlayPath_btn.BackgroundImage = CType(resources.GetObject("CustomOverlayPath_btn.BackgroundImage"), System.Drawing.Image)
        Me.CustomOverlayPath_btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CustomOverlayPath_btn.Cursor = System.Windows.Forms.Cursors.Default
        Me.CustomOverlayPath_btn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CustomOverlayPath_btn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CustomOverlayPath_btn.Location = New System.Drawing.Point(213, 265)
        Me.CustomOverlayPath_btn.Margin = New System.Windows.Forms.Padding(0)
        Me.CustomOverlayPath_btn.Name = "CustomOverlayPath_btn"
        Me.CustomOverlayPath_btn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CustomOverlayPath_btn.Size = New System.Drawing.Size(27, 27)
        Me.CustomOverlayPath_btn.TabIndex = 67
        Me.ToolTip1.SetToolTip(Me.CustomOverlayPath_btn, "View the Custom Files Path")
        Me.CustomOverlayPath_btn.UseVisualStyleBackColor = True
        '
        'TraceDebug_cbox
        '
        Me.TraceDebug_cbox.AutoSize = True
        Me.TraceDebug_cbox.Location = New System.Drawing.Point(240, 154)
        Me.TraceDebug_cbox.Name = "TraceDebug_cbox"
        Me.TraceDebug_cbox.Size = New System.Drawing.Size(15, 14)
        Me.TraceDebug_cbox.TabIndex = 64
        Me.ToolTip1.SetToolTip(Me.TraceDebug_cbox, "Trace Debug")
        Me.TraceDebug_cbox.UseVisualStyleBackColor = True
        '
        'TraceRuntime_cbox
        '
        Me.TraceRuntime_cbox.AutoSize = True
        Me.TraceRuntime_cbox.BackColor = System.Drawing.Color.Transparent
        Me.TraceRuntime_cbox.Location = New System.Drawing.Point(452, 154)
        Me.TraceRuntime_cbox.Name = "TraceRuntime_cbox"
        Me.TraceRuntime_cbox.Size = New System.Drawing.Size(15, 14)
        Me.TraceRuntime_cbox.TabIndex = 66
        Me.ToolTip1.SetToolTip(Me.TraceRuntime_cbox, "Trace Runtime")
        Me.TraceRuntime_cbox.UseVisualStyleBackColor = False
        '
        'FlashServerPrefix_tbox
        '
        Me.FlashServerPrefix_tbox.AcceptsReturn = True
        Me.FlashServerPrefix_tbox.BackColor = System.Drawing.SystemColors.Window
        Me.FlashServerPrefix_tbox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.FlashServerPrefix_tbox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FlashServerPrefix_tbox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FlashServerPrefix_tbox.Location = New System.Drawing.Point(188, 166)
        Me.FlashServerPrefix_tbox.MaxLength = 0
        Me.FlashServerPrefix_tbox.Name = "FlashServerPrefix_tbox"
        Me.FlashServerPrefix_tbox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FlashServerPrefix_tbox.Size = New System.Drawing.Size(385, 20)
        Me.FlashServerPrefix_tbox.TabIndex = 41
        Me.FlashServerPrefix_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.FlashServerPrefix_tbox, "Flash Server Prefix")
        '
        'AutoActivateExternalSource_cbox
        '
        Me.AutoActivateExternalSource_cbox.AutoSize = True
        Me.AutoActivateExternalSource_cbox.Location = New System.Drawing.Point(194, 93)
        Me.AutoActivateExternalSource_cbox.Name = "AutoActivateExternalSource_cbox"
        Me.AutoActivateExternalSource_cbox.Size = New System.Drawing.Size(15, 14)
        Me.AutoActivateExternalSource_cbox.TabIndex = 68
        Me.ToolTip1.SetToolTip(Me.AutoActivateExternalSource_cbox, "Enable/Disable Video Deinterlacing")
        Me.AutoActivateExternalSource_cbox.UseVisualStyleBackColor = True
        '
        'GenerateMP3_cbox
        '
        Me.GenerateMP3_cbox.AutoSize = True
        Me.GenerateMP3_cbox.Location = New System.Drawing.Point(244, 156)
        Me.GenerateMP3_cbox.Name = "GenerateMP3_cbox"
        Me.GenerateMP3_cbox.Size = New System.Drawing.Size(15, 14)
        Me.GenerateMP3_cbox.TabIndex = 61
        Me.ToolTip1.SetToolTip(Me.GenerateMP3_cbox, "Generate MP3 Files")
        Me.GenerateMP3_cbox.UseVisualStyleBackColor = True
        '
        'UseFTPDelivery_cbox
        '
        Me.UseFTPDelivery_cbox.AutoSize = True
        Me.UseFTPDelivery_cbox.Location = New System.Drawing.Point(438, 215)
        Me.UseFTPDelivery_cbox.Name = "UseFTPDelivery_cbox"
        Me.UseFTPDelivery_cbox.Size = New System.Drawing.Size(15, 14)
        Me.UseFTPDelivery_cbox.TabIndex = 74
        Me.ToolTip1.SetToolTip(Me.UseFTPDelivery_cbox, "Use FTP Delivery")
        Me.UseFTPDelivery_cbox.UseVisualStyleBackColor = True
        '
        'AutoSlideVDESKTOP_cbox
        '
        Me.AutoSlideVDESKTOP_cbox.AutoSize = True
        Me.AutoSlideVDESKTOP_cbox.Location = New System.Drawing.Point(194, 165)
        Me.AutoSlideVDESKTOP_cbox.Name = "AutoSlideVDESKTOP_cbox"
        Me.AutoSlideVDESKTOP_cbox.Size = New System.Drawing.Size(15, 14)
        Me.AutoSlideVDESKTOP_cbox.TabIndex = 70
        Me.ToolTip1.SetToolTip(Me.AutoSlideVDESKTOP_cbox, "Automatically Load a Start Slide in VDESKTOP mode")
        Me.AutoSlideVDESKTOP_cbox.UseVisualStyleBackColor = True
        '
        'LiveSmoothStreamingServer_tbox
        '
        Me.LiveSmoothStreamingServer_tbox.AcceptsReturn = True
        Me.LiveSmoothStreamingServer_tbox.BackColor = System.Drawing.SystemColors.Window
        Me.LiveSmoothStreamingServer_tbox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LiveSmoothStreamingServer_tbox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LiveSmoothStreamingServer_tbox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LiveSmoothStreamingServer_tbox.Location = New System.Drawing.Point(188, 103)
        Me.LiveSmoothStreamingServer_tbox.MaxLength = 0
        Me.LiveSmoothStreamingServer_tbox.Name = "LiveSmoothStreamingServer_tbox"
        Me.LiveSmoothStreamingServer_tbox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LiveSmoothStreamingServer_tbox.Size = New System.Drawing.Size(385, 20)
        Me.LiveSmoothStreamingServer_tbox.TabIndex = 44
        Me.LiveSmoothStreamingServer_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.LiveSmoothStreamingServer_tbox, "Live Smooth Streaming Prefix")
        '
        'Deinterlace_dropdownlist
        '
        Me.Deinterlace_dropdownlist.BackColor = System.Drawing.SystemColors.Window
        Me.Deinterlace_dropdownlist.Cursor = System.Windows.Forms.Cursors.Default
        Me.Deinterlace_dropdownlist.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Deinterlace_dropdownlist.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Deinterlace_dropdownlist.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Deinterlace_dropdownlist.Items.AddRange(New Object() {"Auto bob", "Force bob", "Force off", "Auto selective blend", "Force selective blend", "Auto Pixel Adaptive", "Force Pixel Adaptive, Top Field First", "Force Pixel Adaptive, Bottom Field First", "Inverse Telecine"})
        Me.Deinterlace_dropdownlist.Location = New System.Drawing.Point(293, 22)
        Me.Deinterlace_dropdownlist.Name = "Deinterlace_dropdownlist"
        Me.Deinterlace_dropdownlist.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Deinterlace_dropdownlist.Size = New System.Drawing.Size(272, 22)
        Me.Deinterlace_dropdownlist.TabIndex = 72
        Me.ToolTip1.SetToolTip(Me.Deinterlace_dropdownlist, "Network Address of Pull Adapter")
        '
        'EnabledSilverlightButtons_tbox
        '
        Me.EnabledSilverlightButtons_tbox.AcceptsReturn = True
        Me.EnabledSilverlightButtons_tbox.BackColor = System.Drawing.SystemColors.Window
        Me.EnabledSilverlightButtons_tbox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EnabledSilverlightButtons_tbox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnabledSilverlightButtons_tbox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EnabledSilverlightButtons_tbox.Location = New System.Drawing.Point(244, 81)
        Me.EnabledSilverlightButtons_tbox.MaxLength = 0
        Me.EnabledSilverlightButtons_tbox.Name = "EnabledSilverlightButtons_tbox"
        Me.EnabledSilverlightButtons_tbox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EnabledSilverlightButtons_tbox.Size = New System.Drawing.Size(24, 20)
        Me.EnabledSilverlightButtons_tbox.TabIndex = 64
        Me.EnabledSilverlightButtons_tbox.Text = "1"
        Me.EnabledSilverlightButtons_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.EnabledSilverlightButtons_tbox, "Silverlight Skin (Default is 1)")
        '
        'ExpressionProInstalled_cbox
        '
        Me.ExpressionProInstalled_cbox.AutoSize = True
        Me.ExpressionProInstalled_cbox.Location = New System.Drawing.Point(240, 187)
        Me.ExpressionProInstalled_cbox.Name = "ExpressionProInstalled_cbox"
        Me.ExpressionProInstalled_cbox.Size = New System.Drawing.Size(15, 14)
        Me.ExpressionProInstalled_cbox.TabIndex = 74
        Me.ToolTip1.SetToolTip(Me.ExpressionProInstalled_cbox, "Provides additional Feature is Expression Pro is Installed")
        Me.ExpressionProInstalled_cbox.UseVisualStyleBackColor = True
        '
        'EnableCustomStartSlide_cbox
        '
        Me.EnableCustomStartSlide_cbox.AutoSize = True
        Me.EnableCustomStartSlide_cbox.Location = New System.Drawing.Point(244, 119)
        Me.EnableCustomStartSlide_cbox.Name = "EnableCustomStartSlide_cbox"
        Me.EnableCustomStartSlide_cbox.Size = New System.Drawing.Size(15, 14)
        Me.EnableCustomStartSlide_cbox.TabIndex = 66
        Me.ToolTip1.SetToolTip(Me.EnableCustomStartSlide_cbox, "Enable a Custom Start Slide (Silverlight)")
        Me.EnableCustomStartSlide_cbox.UseVisualStyleBackColor = True
        '
        'lockstreamprefix_cbox
        '
        Me.lockstreamprefix_cbox.BackColor = System.Drawing.Color.Transparent
        Me.lockstreamprefix_cbox.Cursor = System.Windows.Forms.Cursors.Default
        Me.lockstreamprefix_cbox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lockstreamprefix_cbox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lockstreamprefix_cbox.Location = New System.Drawing.Point(497, 75)
        Me.lockstreamprefix_cbox.Name = "lockstreamprefix_cbox"
        Me.lockstreamprefix_cbox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lockstreamprefix_cbox.Size = New System.Drawing.Size(80, 16)
        Me.lockstreamprefix_cbox.TabIndex = 51
        Me.lockstreamprefix_cbox.Text = "Lock Prefix"
        Me.ToolTip1.SetToolTip(Me.lockstreamprefix_cbox, "Lock the Live Streaming Prefix")
        Me.lockstreamprefix_cbox.UseVisualStyleBackColor = False
        '
        'ActivateUserAccount_btn
        '
        Me.ActivateUserAccount_btn.BackColor = System.Drawing.Color.DarkGray
        Me.ActivateUserAccount_btn.BackgroundImage = My.Resources.Resources.topbuttons5
        Me.ActivateUserAccount_btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ActivateUserAccount_btn.Cursor = System.Windows.Forms.Cursors.Default
        Me.ActivateUserAccount_btn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActivateUserAccount_btn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ActivateUserAccount_btn.Location = New System.Drawing.Point(311, 266)
        Me.ActivateUserAccount_btn.Name = "ActivateUserAccount_btn"
        Me.ActivateUserAccount_btn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ActivateUserAccount_btn.Size = New System.Drawing.Size(189, 30)
        Me.ActivateUserAccount_btn.TabIndex = 71
        Me.ActivateUserAccount_btn.Text = "Activate the Account "
        Me.ToolTip1.SetToolTip(Me.ActivateUserAccount_btn, "Activate the User Account  ")
        Me.ActivateUserAccount_btn.UseVisualStyleBackColor = False
        '
        'WebCaptionURL_tbox
        '
        Me.WebCaptionURL_tbox.AcceptsReturn = True
        Me.WebCaptionURL_tbox.BackColor = System.Drawing.SystemColors.Window
        Me.WebCaptionURL_tbox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.WebCaptionURL_tbox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WebCaptionURL_tbox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.WebCaptionURL_tbox.Location = New System.Drawing.Point(168, 237)
        Me.WebCaptionURL_tbox.MaxLength = 0
        Me.WebCaptionURL_tbox.Name = "WebCaptionURL_tbox"
        Me.WebCaptionURL_tbox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WebCaptionURL_tbox.Size = New System.Drawing.Size(377, 20)
        Me.WebCaptionURL_tbox.TabIndex = 67
        Me.WebCaptionURL_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.WebCaptionURL_tbox, "Web Caption URL")
        '
        'UseProgressPost_cbox
        '
        Me.UseProgressPost_cbox.BackColor = System.Drawing.Color.Transparent
        Me.UseProgressPost_cbox.Cursor = System.Windows.Forms.Cursors.Default
        Me.UseProgressPost_cbox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UseProgressPost_cbox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UseProgressPost_cbox.Location = New System.Drawing.Point(464, 137)
        Me.UseProgressPost_cbox.Name = "UseProgressPost_cbox"
        Me.UseProgressPost_cbox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UseProgressPost_cbox.Size = New System.Drawing.Size(122, 17)
        Me.UseProgressPost_cbox.TabIndex = 52
        Me.UseProgressPost_cbox.Text = "Progressive Only"
        Me.ToolTip1.SetToolTip(Me.UseProgressPost_cbox, "Deliver from Web (not Streaming) Server")
        Me.UseProgressPost_cbox.UseVisualStyleBackColor = False
        '
        'UseCaptionURLinPlayers_cbox
        '
        Me.UseCaptionURLinPlayers_cbox.AutoSize = True
        Me.UseCaptionURLinPlayers_cbox.Location = New System.Drawing.Point(503, 156)
        Me.UseCaptionURLinPlayers_cbox.Name = "UseCaptionURLinPlayers_cbox"
        Me.UseCaptionURLinPlayers_cbox.Size = New System.Drawing.Size(15, 14)
        Me.UseCaptionURLinPlayers_cbox.TabIndex = 70
        Me.ToolTip1.SetToolTip(Me.UseCaptionURLinPlayers_cbox, "Use Caption URL in Players")
        Me.UseCaptionURLinPlayers_cbox.UseVisualStyleBackColor = True
        '
        'ExternalVideoWindow_cbox
        '
        Me.ExternalVideoWindow_cbox.AutoSize = True
        Me.ExternalVideoWindow_cbox.Location = New System.Drawing.Point(520, 129)
        Me.ExternalVideoWindow_cbox.Name = "ExternalVideoWindow_cbox"
        Me.ExternalVideoWindow_cbox.Size = New System.Drawing.Size(15, 14)
        Me.ExternalVideoWindow_cbox.TabIndex = 76
        Me.ToolTip1.SetToolTip(Me.ExternalVideoWindow_cbox, "External Video Window in VDEKSTOP Mode")
        Me.ExternalVideoWindow_cbox.UseVisualStyleBackColor = True
        '
        'smtpport_tbox
        '
        Me.smtpport_tbox.AcceptsReturn = True
        Me.smtpport_tbox.BackColor = System.Drawing.SystemColors.Window
        Me.smtpport_tbox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.smtpport_tbox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.smtpport_tbox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.smtpport_tbox.Location = New System.Drawing.Point(286, 177)
        Me.smtpport_tbox.MaxLength = 0
        Me.smtpport_tbox.Name = "smtpport_tbox"
        Me.smtpport_tbox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.smtpport_tbox.Size = New System.Drawing.Size(45, 20)
        Me.smtpport_tbox.TabIndex = 68
        Me.smtpport_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.smtpport_tbox, "SMTP Port (Default: 25)")
        '
        'SMTP_useTLS_cbox
        '
        Me.SMTP_useTLS_cbox.AutoSize = True
        Me.SMTP_useTLS_cbox.Location = New System.Drawing.Point(437, 179)
        Me.SMTP_useTLS_cbox.Name = "SMTP_useTLS_cbox"
        Me.SMTP_useTLS_cbox.Size = New System.Drawing.Size(15, 14)
        Me.SMTP_useTLS_cbox.TabIndex = 70
        Me.ToolTip1.SetToolTip(Me.SMTP_useTLS_cbox, "Enable TLS")
        Me.SMTP_useTLS_cbox.UseVisualStyleBackColor = True
        '
        'EnableInputSwitching
        '
        Me.EnableInputSwitching.AutoSize = True
        Me.EnableInputSwitching.Location = New System.Drawing.Point(194, 60)
        Me.EnableInputSwitching.Name = "EnableInputSwitching"
        Me.EnableInputSwitching.Size = New System.Drawing.Size(15, 14)
        Me.EnableInputSwitching.TabIndex = 78
        Me.ToolTip1.SetToolTip(Me.EnableInputSwitching, "Enable/Disable Video Deinterlacing")
        Me.EnableInputSwitching.UseVisualStyleBackColor = True
        '
        'CustomVideoInputSecond_tbox
        '
        Me.CustomVideoInputSecond_tbox.AcceptsReturn = True
        Me.CustomVideoInputSecond_tbox.BackColor = System.Drawing.SystemColors.Window
        Me.CustomVideoInputSecond_tbox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.CustomVideoInputSecond_tbox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CustomVideoInputSecond_tbox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CustomVideoInputSecond_tbox.Location = New System.Drawing.Point(513, 57)
        Me.CustomVideoInputSecond_tbox.MaxLength = 0
        Me.CustomVideoInputSecond_tbox.Name = "CustomVideoInputSecond_tbox"
        Me.CustomVideoInputSecond_tbox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CustomVideoInputSecond_tbox.Size = New System.Drawing.Size(21, 20)
        Me.CustomVideoInputSecond_tbox.TabIndex = 79
        Me.CustomVideoInputSecond_tbox.Text = "1"
        Me.CustomVideoInputSecond_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.CustomVideoInputSecond_tbox, "Enables a custom input setting for certain video capture cards")
        '
        'UseExpressionMixer_cbox
        '
        Me.UseExpressionMixer_cbox.AutoSize = True
        Me.UseExpressionMixer_cbox.Location = New System.Drawing.Point(520, 200)
        Me.UseExpressionMixer_cbox.Name = "UseExpressionMixer_cbox"
        Me.UseExpressionMixer_cbox.Size = New System.Drawing.Size(15, 14)
        Me.UseExpressionMixer_cbox.TabIndex = 81
        Me.ToolTip1.SetToolTip(Me.UseExpressionMixer_cbox, "Use Expression Audio Mixer")
        Me.UseExpressionMixer_cbox.UseVisualStyleBackColor = True
        '
        'AudioInputLine_tbox
        '
        Me.AudioInputLine_tbox.AcceptsReturn = True
        Me.AudioInputLine_tbox.BackColor = System.Drawing.SystemColors.Window
        Me.AudioInputLine_tbox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.AudioInputLine_tbox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AudioInputLine_tbox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.AudioInputLine_tbox.Location = New System.Drawing.Point(187, 233)
        Me.AudioInputLine_tbox.MaxLength = 0
        Me.AudioInputLine_tbox.Name = "AudioInputLine_tbox"
        Me.AudioInputLine_tbox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AudioInputLine_tbox.Size = New System.Drawing.Size(21, 20)
        Me.AudioInputLine_tbox.TabIndex = 83
        Me.AudioInputLine_tbox.Text = "0"
        Me.AudioInputLine_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.AudioInputLine_tbox, "Audio Input Line")
        '
        'StretchVideo_cbox
        '
        Me.StretchVideo_cbox.AutoSize = True
        Me.StretchVideo_cbox.Location = New System.Drawing.Point(194, 129)
        Me.StretchVideo_cbox.Name = "StretchVideo_cbox"
        Me.StretchVideo_cbox.Size = New System.Drawing.Size(15, 14)
        Me.StretchVideo_cbox.TabIndex = 85
        Me.ToolTip1.SetToolTip(Me.StretchVideo_cbox, "Enable/Disable Video Letterbox (Stretch Video)")
        Me.StretchVideo_cbox.UseVisualStyleBackColor = True
        '
        'WebcastfromShareFolder_cbox
        '
        Me.WebcastfromShareFolder_cbox.BackColor = System.Drawing.SystemColors.Control
        Me.WebcastfromShareFolder_cbox.Cursor = System.Windows.Forms.Cursors.Default
        Me.WebcastfromShareFolder_cbox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WebcastfromShareFolder_cbox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.WebcastfromShareFolder_cbox.Location = New System.Drawing.Point(438, 154)
        Me.WebcastfromShareFolder_cbox.Name = "WebcastfromShareFolder_cbox"
        Me.WebcastfromShareFolder_cbox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WebcastfromShareFolder_cbox.Size = New System.Drawing.Size(15, 15)
        Me.WebcastfromShareFolder_cbox.TabIndex = 70
        Me.ToolTip1.SetToolTip(Me.WebcastfromShareFolder_cbox, "Webcast From Share Folder")
        Me.WebcastfromShareFolder_cbox.UseVisualStyleBackColor = False
        '
        'multicast_cbox
        '
        Me.multicast_cbox.AutoSize = True
        Me.multicast_cbox.BackColor = System.Drawing.Color.Transparent
        Me.multicast_cbox.Location = New System.Drawing.Point(452, 187)
        Me.multicast_cbox.Name = "multicast_cbox"
        Me.multicast_cbox.Size = New System.Drawing.Size(15, 14)
        Me.multicast_cbox.TabIndex = 68
        Me.ToolTip1.SetToolTip(Me.multicast_cbox, "Multicast Session")
        Me.multicast_cbox.UseVisualStyleBackColor = False
        '
        'AutoCaptionOn_cbox
        '
        Me.AutoCaptionOn_cbox.AutoSize = True
        Me.AutoCaptionOn_cbox.Location = New System.Drawing.Point(244, 192)
        Me.AutoCaptionOn_cbox.Name = "AutoCaptionOn_cbox"
        Me.AutoCaptionOn_cbox.Size = New System.Drawing.Size(15, 14)
        Me.AutoCaptionOn_cbox.TabIndex = 72
        Me.ToolTip1.SetToolTip(Me.AutoCaptionOn_cbox, "Automatically Display Captions (in Silverlight)")
        Me.AutoCaptionOn_cbox.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(262, 164)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(127, 15)
        Me.Label34.TabIndex = 86
        Me.Label34.Text = "Custom Video Format"
        Me.ToolTip1.SetToolTip(Me.Label34, " Custom Video Format (width, height, FPS)")
        '
        'CustomVideoFormat_tbox
        '
        Me.CustomVideoFormat_tbox.AcceptsReturn = True
        Me.CustomVideoFormat_tbox.BackColor = System.Drawing.SystemColors.Window
        Me.CustomVideoFormat_tbox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.CustomVideoFormat_tbox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CustomVideoFormat_tbox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CustomVideoFormat_tbox.Location = New System.Drawing.Point(395, 162)
        Me.CustomVideoFormat_tbox.MaxLength = 0
        Me.CustomVideoFormat_tbox.Name = "CustomVideoFormat_tbox"
        Me.CustomVideoFormat_tbox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CustomVideoFormat_tbox.Size = New System.Drawing.Size(140, 20)
        Me.CustomVideoFormat_tbox.TabIndex = 87
        Me.CustomVideoFormat_tbox.Text = "0,0,15"
        Me.CustomVideoFormat_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.CustomVideoFormat_tbox, "Enables a custom input setting for certain video capture cards")
        '
        'EncoderExclusive_cbox
        '
        Me.EncoderExclusive_cbox.AutoSize = True
        Me.EncoderExclusive_cbox.Location = New System.Drawing.Point(240, 224)
        Me.EncoderExclusive_cbox.Name = "EncoderExclusive_cbox"
        Me.EncoderExclusive_cbox.Size = New System.Drawing.Size(15, 14)
        Me.EncoderExclusive_cbox.TabIndex = 76
        Me.ToolTip1.SetToolTip(Me.EncoderExclusive_cbox, "Closed Expression Encoder if ZenleRia is Running")
        Me.EncoderExclusive_cbox.UseVisualStyleBackColor = True
        '
        'DropDownListUpdate
        '
        Me.DropDownListUpdate.Interval = 500
        '
        'Cancel
        '
        Me.Cancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Cancel.BackgroundImage = CType(resources.GetObject("Cancel.BackgroundImage"), System.Drawing.Image)
        Me.Cancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Cancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cancel.Location = New System.Drawing.Point(374, 357)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cancel.Size = New System.Drawing.Size(94, 30)
        Me.Cancel.TabIndex = 0
        Me.Cancel.Text = "Cancel"
        Me.Cancel.UseVisualStyleBackColor = False
        '
        'Save
        '
        Me.Save.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Save.BackgroundImage = CType(resources.GetObject("Save.BackgroundImage"), System.Drawing.Image)
        Me.Save.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Save.Cursor = System.Windows.Forms.Cursors.Default
        Me.Save.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Save.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Save.Location = New System.Drawing.Point(140, 357)
        Me.Save.Name = "Save"
        Me.Save.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Save.Size = New System.Drawing.Size(118, 30)
        Me.Save.TabIndex = 1
        Me.Save.Text = "Save Settings"
        Me.Save.UseVisualStyleBackColor = True
        '
        'OpenConfiguration
        '
        Me.OpenConfiguration.Filter = "*.cfg |*.cfg"
        '
        'BackupConfiguration
        '
        Me.BackupConfiguration.Filter = "Config File (*.cfg) |*.cfg"
        '
        'Ftp
        '
        Me.Ftp.EventsEnabled = True
        Me.Ftp.ParentControl = Me
        Me.Ftp.StrictReturnCodes = True
        Me.Ftp.Timeout = 0
        Me.Ftp.TransferNotifyInterval = 4096
        Me.Ftp.UseGuiThreadIfAvailable = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.User)
        Me.TabControl1.Controls.Add(Me.DeviceSettings)
        Me.TabControl1.Controls.Add(Me.ServerSettings)
        Me.TabControl1.Controls.Add(Me.Xarchiver)
        Me.TabControl1.Controls.Add(Me.PublishingSecurity)
        Me.TabControl1.Controls.Add(Me.FTPAccount)
        Me.TabControl1.Controls.Add(Me.Local)
        Me.TabControl1.Controls.Add(Me.WebPlayer)
        Me.TabControl1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(9, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(597, 336)
        Me.TabControl1.TabIndex = 26
        '
        'User
        '
        Me.User.BackgroundImage = CType(resources.GetObject("User.BackgroundImage"), System.Drawing.Image)
        Me.User.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.User.Controls.Add(Me.EncoderExclusive_label)
        Me.User.Controls.Add(Me.EncoderExclusive_cbox)
        Me.User.Controls.Add(Me.multicast_cbox)
        Me.User.Controls.Add(Me.Label33)
        Me.User.Controls.Add(Me.TraceRuntime_cbox)
        Me.User.Controls.Add(Me.TraceRuntime_Label)
        Me.User.Controls.Add(Me.TraceDebug_cbox)
        Me.User.Controls.Add(Me.TraceDebug_label)
        Me.User.Controls.Add(Me.Label15)
        Me.User.Controls.Add(Me.ExpressionProInstalled_cbox)
        Me.User.Controls.Add(Me.SaveWebcastLog_cbox)
        Me.User.Controls.Add(Me.Label26)
        Me.User.Controls.Add(Me.RunAsServer_cbox)
        Me.User.Controls.Add(Me.Act_as_server_tbox)
        Me.User.Controls.Add(Me.PreloadPowerPoint_cbox)
        Me.User.Controls.Add(Me.PreloadPowerPoint_label)
        Me.User.Controls.Add(Me.adapters)
        Me.User.Controls.Add(Me.PullBroadcastAdapter)
        Me.User.Controls.Add(Me.Button1)
        Me.User.Controls.Add(Me.Label13)
        Me.User.Controls.Add(Me.Label7)
        Me.User.Controls.Add(Me.Label6)
        Me.User.Controls.Add(Me.Label1)
        Me.User.Controls.Add(Me.UserName)
        Me.User.Controls.Add(Me.StreamFolder)
        Me.User.Controls.Add(Me.LiveWebcast)
        Me.User.Controls.Add(Me.PushPull)
        Me.User.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.User.Location = New System.Drawing.Point(4, 24)
        Me.User.Name = "User"
        Me.User.Padding = New System.Windows.Forms.Padding(3)
        Me.User.Size = New System.Drawing.Size(589, 308)
        Me.User.TabIndex = 0
        Me.User.Text = "User"
        Me.User.UseVisualStyleBackColor = True
        '
        'EncoderExclusive_label
        '
        Me.EncoderExclusive_label.AutoSize = True
        Me.EncoderExclusive_label.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EncoderExclusive_label.Location = New System.Drawing.Point(89, 223)
        Me.EncoderExclusive_label.Name = "EncoderExclusive_label"
        Me.EncoderExclusive_label.Size = New System.Drawing.Size(140, 15)
        Me.EncoderExclusive_label.TabIndex = 75
        Me.EncoderExclusive_label.Text = "Encoder Exclusive Mode"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(340, 186)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(104, 15)
        Me.Label33.TabIndex = 67
        Me.Label33.Text = "Multicast Session"
        '
        'TraceRuntime_Label
        '
        Me.TraceRuntime_Label.AutoSize = True
        Me.TraceRuntime_Label.Location = New System.Drawing.Point(356, 153)
        Me.TraceRuntime_Label.Name = "TraceRuntime_Label"
        Me.TraceRuntime_Label.Size = New System.Drawing.Size(88, 15)
        Me.TraceRuntime_Label.TabIndex = 65
        Me.TraceRuntime_Label.Text = "Trace Runtime"
        '
        'TraceDebug_label
        '
        Me.TraceDebug_label.AutoSize = True
        Me.TraceDebug_label.Location = New System.Drawing.Point(152, 153)
        Me.TraceDebug_label.Name = "TraceDebug_label"
        Me.TraceDebug_label.Size = New System.Drawing.Size(78, 15)
        Me.TraceDebug_label.TabIndex = 63
        Me.TraceDebug_label.Text = "Trace Debug"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(89, 186)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(141, 15)
        Me.Label15.TabIndex = 73
        Me.Label15.Text = "Expression Pro Installed"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(121, 119)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(109, 15)
        Me.Label26.TabIndex = 60
        Me.Label26.Text = "Save Webcast Log"
        '
        'Act_as_server_tbox
        '
        Me.Act_as_server_tbox.AutoSize = True
        Me.Act_as_server_tbox.Location = New System.Drawing.Point(327, 119)
        Me.Act_as_server_tbox.Name = "Act_as_server_tbox"
        Me.Act_as_server_tbox.Size = New System.Drawing.Size(117, 15)
        Me.Act_as_server_tbox.TabIndex = 58
        Me.Act_as_server_tbox.Text = "Run As Local Server"
        '
        'PreloadPowerPoint_label
        '
        Me.PreloadPowerPoint_label.AutoSize = True
        Me.PreloadPowerPoint_label.Location = New System.Drawing.Point(328, 84)
        Me.PreloadPowerPoint_label.Name = "PreloadPowerPoint_label"
        Me.PreloadPowerPoint_label.Size = New System.Drawing.Size(116, 15)
        Me.PreloadPowerPoint_label.TabIndex = 53
        Me.PreloadPowerPoint_label.Text = "Preload PowerPoint"
        '
        'PullBroadcastAdapter
        '
        Me.PullBroadcastAdapter.AutoSize = True
        Me.PullBroadcastAdapter.Location = New System.Drawing.Point(257, 264)
        Me.PullBroadcastAdapter.Name = "PullBroadcastAdapter"
        Me.PullBroadcastAdapter.Size = New System.Drawing.Size(72, 15)
        Me.PullBroadcastAdapter.TabIndex = 30
        Me.PullBroadcastAdapter.Text = "Pull Adapter"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(150, 84)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 15)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "Live Webcast"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(135, 51)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(118, 15)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Local Stream Folder"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(60, 264)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(103, 15)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Push/Pull Stream"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(144, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 15)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Default Username"
        '
        'DeviceSettings
        '
        Me.DeviceSettings.BackgroundImage = CType(resources.GetObject("DeviceSettings.BackgroundImage"), System.Drawing.Image)
        Me.DeviceSettings.Controls.Add(Me.CustomVideoFormat_tbox)
        Me.DeviceSettings.Controls.Add(Me.Label34)
        Me.DeviceSettings.Controls.Add(Me.StretchVideo_cbox)
        Me.DeviceSettings.Controls.Add(Me.ResizeMode_label)
        Me.DeviceSettings.Controls.Add(Me.AudioInputLine_tbox)
        Me.DeviceSettings.Controls.Add(Me.AudioInputLine_label)
        Me.DeviceSettings.Controls.Add(Me.UseExpressionMixer_cbox)
        Me.DeviceSettings.Controls.Add(Me.UseExpressionMixer_label)
        Me.DeviceSettings.Controls.Add(Me.CustomVideoInputSecond_tbox)
        Me.DeviceSettings.Controls.Add(Me.EnableInputSwitching)
        Me.DeviceSettings.Controls.Add(Me.Label32)
        Me.DeviceSettings.Controls.Add(Me.ExternalVideoWindow_cbox)
        Me.DeviceSettings.Controls.Add(Me.ExternalVideoWindow_label)
        Me.DeviceSettings.Controls.Add(Me.Deinterlace_dropdownlist)
        Me.DeviceSettings.Controls.Add(Me.AutoSlideVDESKTOP_cbox)
        Me.DeviceSettings.Controls.Add(Me.AutoSlideVDESKTOP_label)
        Me.DeviceSettings.Controls.Add(Me.AutoActivateExternalSource_cbox)
        Me.DeviceSettings.Controls.Add(Me.AutoActivateExternalSource_label)
        Me.DeviceSettings.Controls.Add(Me.CustomOverlayPath_btn)
        Me.DeviceSettings.Controls.Add(Me.ProvideHeartBeat_cbox)
        Me.DeviceSettings.Controls.Add(Me.Label28)
        Me.DeviceSettings.Controls.Add(Me.UseCustomFiles_cbox)
        Me.DeviceSettings.Controls.Add(Me.UseCustomFiles_label)
        Me.DeviceSettings.Controls.Add(Me.SavePNGBitmaps_cbox)
        Me.DeviceSettings.Controls.Add(Me.deinterlace_cbox)
        Me.DeviceSettings.Controls.Add(Me.Deinterlace_lbl)
        Me.DeviceSettings.Controls.Add(Me.LockDeviceDetection_cbox)
        Me.DeviceSettings.Controls.Add(Me.LockDeviceDetection_txt)
        Me.DeviceSettings.Controls.Add(Me.DisableAudioPreviewingYesNo)
        Me.DeviceSettings.Controls.Add(Me.Label18)
        Me.DeviceSettings.Controls.Add(Me.Label22)
        Me.DeviceSettings.Controls.Add(Me.Label16)
        Me.DeviceSettings.Controls.Add(Me.CustomVideoInput)
        Me.DeviceSettings.Location = New System.Drawing.Point(4, 24)
        Me.DeviceSettings.Name = "DeviceSettings"
        Me.DeviceSettings.Padding = New System.Windows.Forms.Padding(3)
        Me.DeviceSettings.Size = New System.Drawing.Size(589, 308)
        Me.DeviceSettings.TabIndex = 1
        Me.DeviceSettings.Text = "Devices"
        Me.DeviceSettings.UseVisualStyleBackColor = True
        '
        'ResizeMode_label
        '
        Me.ResizeMode_label.AutoSize = True
        Me.ResizeMode_label.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResizeMode_label.Location = New System.Drawing.Point(43, 128)
        Me.ResizeMode_label.Name = "ResizeMode_label"
        Me.ResizeMode_label.Size = New System.Drawing.Size(137, 15)
        Me.ResizeMode_label.TabIndex = 84
        Me.ResizeMode_label.Text = "Disable Video Letterbox"
        '
        'AudioInputLine_label
        '
        Me.AudioInputLine_label.AutoSize = True
        Me.AudioInputLine_label.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AudioInputLine_label.Location = New System.Drawing.Point(85, 235)
        Me.AudioInputLine_label.Name = "AudioInputLine_label"
        Me.AudioInputLine_label.Size = New System.Drawing.Size(95, 15)
        Me.AudioInputLine_label.TabIndex = 82
        Me.AudioInputLine_label.Text = "Audio Input Line"
        '
        'UseExpressionMixer_label
        '
        Me.UseExpressionMixer_label.AutoSize = True
        Me.UseExpressionMixer_label.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UseExpressionMixer_label.Location = New System.Drawing.Point(341, 199)
        Me.UseExpressionMixer_label.Name = "UseExpressionMixer_label"
        Me.UseExpressionMixer_label.Size = New System.Drawing.Size(161, 15)
        Me.UseExpressionMixer_label.TabIndex = 80
        Me.UseExpressionMixer_label.Text = "Use Expression Audio Meter"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(14, 59)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(166, 15)
        Me.Label32.TabIndex = 77
        Me.Label32.Text = "Enable Video Input Switching"
        '
        'ExternalVideoWindow_label
        '
        Me.ExternalVideoWindow_label.AutoSize = True
        Me.ExternalVideoWindow_label.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExternalVideoWindow_label.Location = New System.Drawing.Point(262, 127)
        Me.ExternalVideoWindow_label.Name = "ExternalVideoWindow_label"
        Me.ExternalVideoWindow_label.Size = New System.Drawing.Size(240, 15)
        Me.ExternalVideoWindow_label.TabIndex = 75
        Me.ExternalVideoWindow_label.Text = "External Video Window (VDESKTOP) Mode"
        '
        'AutoSlideVDESKTOP_label
        '
        Me.AutoSlideVDESKTOP_label.AutoSize = True
        Me.AutoSlideVDESKTOP_label.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutoSlideVDESKTOP_label.Location = New System.Drawing.Point(23, 164)
        Me.AutoSlideVDESKTOP_label.Name = "AutoSlideVDESKTOP_label"
        Me.AutoSlideVDESKTOP_label.Size = New System.Drawing.Size(157, 15)
        Me.AutoSlideVDESKTOP_label.TabIndex = 71
        Me.AutoSlideVDESKTOP_label.Text = "Auto Start Slide VDESKTOP"
        '
        'AutoActivateExternalSource_label
        '
        Me.AutoActivateExternalSource_label.AutoSize = True
        Me.AutoActivateExternalSource_label.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutoActivateExternalSource_label.Location = New System.Drawing.Point(17, 92)
        Me.AutoActivateExternalSource_label.Name = "AutoActivateExternalSource_label"
        Me.AutoActivateExternalSource_label.Size = New System.Drawing.Size(163, 15)
        Me.AutoActivateExternalSource_label.TabIndex = 69
        Me.AutoActivateExternalSource_label.Text = "Auto Activate External Source"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(345, 272)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(157, 15)
        Me.Label28.TabIndex = 65
        Me.Label28.Text = "Provide (Audible) Heartbeat"
        '
        'UseCustomFiles_label
        '
        Me.UseCustomFiles_label.AutoSize = True
        Me.UseCustomFiles_label.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UseCustomFiles_label.Location = New System.Drawing.Point(73, 272)
        Me.UseCustomFiles_label.Name = "UseCustomFiles_label"
        Me.UseCustomFiles_label.Size = New System.Drawing.Size(107, 15)
        Me.UseCustomFiles_label.TabIndex = 62
        Me.UseCustomFiles_label.Text = "Use Custom Files"
        '
        'Deinterlace_lbl
        '
        Me.Deinterlace_lbl.AutoSize = True
        Me.Deinterlace_lbl.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Deinterlace_lbl.Location = New System.Drawing.Point(76, 24)
        Me.Deinterlace_lbl.Name = "Deinterlace_lbl"
        Me.Deinterlace_lbl.Size = New System.Drawing.Size(104, 15)
        Me.Deinterlace_lbl.TabIndex = 51
        Me.Deinterlace_lbl.Text = "Deinterlace Video"
        '
        'LockDeviceDetection_txt
        '
        Me.LockDeviceDetection_txt.AutoSize = True
        Me.LockDeviceDetection_txt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LockDeviceDetection_txt.Location = New System.Drawing.Point(374, 92)
        Me.LockDeviceDetection_txt.Name = "LockDeviceDetection_txt"
        Me.LockDeviceDetection_txt.Size = New System.Drawing.Size(128, 15)
        Me.LockDeviceDetection_txt.TabIndex = 59
        Me.LockDeviceDetection_txt.Text = "Lock Device Detection"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(10, 200)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(170, 15)
        Me.Label18.TabIndex = 57
        Me.Label18.Text = "Use Camera as Audio Source"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(390, 235)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(112, 15)
        Me.Label22.TabIndex = 30
        Me.Label22.Text = "Save PNG Bitmaps"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(366, 59)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(115, 15)
        Me.Label16.TabIndex = 29
        Me.Label16.Text = "Custom Video Input"
        '
        'ServerSettings
        '
        Me.ServerSettings.BackgroundImage = CType(resources.GetObject("ServerSettings.BackgroundImage"), System.Drawing.Image)
        Me.ServerSettings.Controls.Add(Me.UseProgressPost_cbox)
        Me.ServerSettings.Controls.Add(Me.lockstreamprefix_cbox)
        Me.ServerSettings.Controls.Add(Me.LiveSmoothStreamingServer_tbox)
        Me.ServerSettings.Controls.Add(Me.LiveSmoothStreamingPrefix_label)
        Me.ServerSettings.Controls.Add(Me.Label29)
        Me.ServerSettings.Controls.Add(Me.FlashServerPrefix_tbox)
        Me.ServerSettings.Controls.Add(Me.Chat_Type_DropBox)
        Me.ServerSettings.Controls.Add(Me.Chat_Type_Label)
        Me.ServerSettings.Controls.Add(Me.Chat_URL_label)
        Me.ServerSettings.Controls.Add(Me.Chat_URL_tbox)
        Me.ServerSettings.Controls.Add(Me.WebRoot_textbox)
        Me.ServerSettings.Controls.Add(Me.Label8)
        Me.ServerSettings.Controls.Add(Me.Label5)
        Me.ServerSettings.Controls.Add(Me.PostDelivery_textbox)
        Me.ServerSettings.Controls.Add(Me.Label12)
        Me.ServerSettings.Controls.Add(Me.StreamingPrefix)
        Me.ServerSettings.Controls.Add(Me.Label4)
        Me.ServerSettings.Controls.Add(Me.Label3)
        Me.ServerSettings.Controls.Add(Me.StreamPort1)
        Me.ServerSettings.Controls.Add(Me.PushServer)
        Me.ServerSettings.Location = New System.Drawing.Point(4, 24)
        Me.ServerSettings.Name = "ServerSettings"
        Me.ServerSettings.Size = New System.Drawing.Size(589, 308)
        Me.ServerSettings.TabIndex = 2
        Me.ServerSettings.Text = "Media/Web Server"
        Me.ServerSettings.ToolTipText = "Lock the Streaming Prefix"
        Me.ServerSettings.UseVisualStyleBackColor = True
        '
        'LiveSmoothStreamingPrefix_label
        '
        Me.LiveSmoothStreamingPrefix_label.AutoSize = True
        Me.LiveSmoothStreamingPrefix_label.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LiveSmoothStreamingPrefix_label.Location = New System.Drawing.Point(8, 105)
        Me.LiveSmoothStreamingPrefix_label.Name = "LiveSmoothStreamingPrefix_label"
        Me.LiveSmoothStreamingPrefix_label.Size = New System.Drawing.Size(168, 15)
        Me.LiveSmoothStreamingPrefix_label.TabIndex = 43
        Me.LiveSmoothStreamingPrefix_label.Text = "Live Smooth Streaming Prefix"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(67, 167)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(109, 15)
        Me.Label29.TabIndex = 42
        Me.Label29.Text = "Flash Server Prefix"
        '
        'Chat_Type_Label
        '
        Me.Chat_Type_Label.AutoSize = True
        Me.Chat_Type_Label.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chat_Type_Label.Location = New System.Drawing.Point(115, 269)
        Me.Chat_Type_Label.Name = "Chat_Type_Label"
        Me.Chat_Type_Label.Size = New System.Drawing.Size(61, 15)
        Me.Chat_Type_Label.TabIndex = 40
        Me.Chat_Type_Label.Text = "Chat Type"
        '
        'Chat_URL_label
        '
        Me.Chat_URL_label.AutoSize = True
        Me.Chat_URL_label.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chat_URL_label.Location = New System.Drawing.Point(115, 235)
        Me.Chat_URL_label.Name = "Chat_URL_label"
        Me.Chat_URL_label.Size = New System.Drawing.Size(61, 15)
        Me.Chat_URL_label.TabIndex = 37
        Me.Chat_URL_label.Text = "Chat URL"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(87, 201)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(89, 15)
        Me.Label8.TabIndex = 34
        Me.Label8.Text = "Web Root URL"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(65, 136)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(111, 15)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "Post Delivery Prefix"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(54, 76)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(122, 15)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "Live Streaming Prefix"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(102, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 15)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Push Server"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(57, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(119, 15)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Pull Distribution Port"
        '
        'Xarchiver
        '
        Me.Xarchiver.BackgroundImage = CType(resources.GetObject("Xarchiver.BackgroundImage"), System.Drawing.Image)
        Me.Xarchiver.Controls.Add(Me.TestWebService_btn)
        Me.Xarchiver.Controls.Add(Me.RetypePassword_ZenleRiaServer_label)
        Me.Xarchiver.Controls.Add(Me.XarchiverPassword_verify_tbox)
        Me.Xarchiver.Controls.Add(Me.ObtainWMSSecurity_btn)
        Me.Xarchiver.Controls.Add(Me.WebServiceAddress_tbox)
        Me.Xarchiver.Controls.Add(Me.WebServiceAddress_txt)
        Me.Xarchiver.Controls.Add(Me.UseWebService_checkbox)
        Me.Xarchiver.Controls.Add(Me.UseZenleRiaWebService_label)
        Me.Xarchiver.Controls.Add(Me.XarchiverPassword_lbl)
        Me.Xarchiver.Controls.Add(Me.XarchiverPassword_tbox)
        Me.Xarchiver.Controls.Add(Me.EmailWebcastLink_checkbox)
        Me.Xarchiver.Controls.Add(Me.EmailWebcastURL_label)
        Me.Xarchiver.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Xarchiver.Location = New System.Drawing.Point(4, 24)
        Me.Xarchiver.Name = "Xarchiver"
        Me.Xarchiver.Size = New System.Drawing.Size(589, 308)
        Me.Xarchiver.TabIndex = 3
        Me.Xarchiver.Text = "ZenleRia Server"
        Me.Xarchiver.UseVisualStyleBackColor = True
        '
        'TestWebService_btn
        '
        Me.TestWebService_btn.BackgroundImage = My.Resources.Resources.topbuttons5
        Me.TestWebService_btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TestWebService_btn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TestWebService_btn.Location = New System.Drawing.Point(514, 170)
        Me.TestWebService_btn.Name = "TestWebService_btn"
        Me.TestWebService_btn.Size = New System.Drawing.Size(67, 33)
        Me.TestWebService_btn.TabIndex = 70
        Me.TestWebService_btn.Text = "Test"
        Me.TestWebService_btn.UseVisualStyleBackColor = True
        '
        'RetypePassword_ZenleRiaServer_label
        '
        Me.RetypePassword_ZenleRiaServer_label.AutoSize = True
        Me.RetypePassword_ZenleRiaServer_label.Location = New System.Drawing.Point(127, 53)
        Me.RetypePassword_ZenleRiaServer_label.Name = "RetypePassword_ZenleRiaServer_label"
        Me.RetypePassword_ZenleRiaServer_label.Size = New System.Drawing.Size(104, 15)
        Me.RetypePassword_ZenleRiaServer_label.TabIndex = 69
        Me.RetypePassword_ZenleRiaServer_label.Text = "Retype Password"
        '
        'ObtainWMSSecurity_btn
        '
        Me.ObtainWMSSecurity_btn.BackgroundImage = My.Resources.Resources.topbuttons5
        Me.ObtainWMSSecurity_btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ObtainWMSSecurity_btn.Enabled = False
        Me.ObtainWMSSecurity_btn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ObtainWMSSecurity_btn.Location = New System.Drawing.Point(130, 210)
        Me.ObtainWMSSecurity_btn.Name = "ObtainWMSSecurity_btn"
        Me.ObtainWMSSecurity_btn.Size = New System.Drawing.Size(331, 33)
        Me.ObtainWMSSecurity_btn.TabIndex = 9
        Me.ObtainWMSSecurity_btn.Text = "Obtain WMS and FTP Settings From ZenleRia Server"
        Me.ObtainWMSSecurity_btn.UseVisualStyleBackColor = True
        '
        'WebServiceAddress_txt
        '
        Me.WebServiceAddress_txt.AutoSize = True
        Me.WebServiceAddress_txt.Location = New System.Drawing.Point(186, 157)
        Me.WebServiceAddress_txt.Name = "WebServiceAddress_txt"
        Me.WebServiceAddress_txt.Size = New System.Drawing.Size(181, 15)
        Me.WebServiceAddress_txt.TabIndex = 62
        Me.WebServiceAddress_txt.Text = "ZenleRia Web Service Address"
        '
        'UseZenleRiaWebService_label
        '
        Me.UseZenleRiaWebService_label.AutoSize = True
        Me.UseZenleRiaWebService_label.Location = New System.Drawing.Point(72, 122)
        Me.UseZenleRiaWebService_label.Name = "UseZenleRiaWebService_label"
        Me.UseZenleRiaWebService_label.Size = New System.Drawing.Size(159, 15)
        Me.UseZenleRiaWebService_label.TabIndex = 60
        Me.UseZenleRiaWebService_label.Text = "Use ZenleRia Web Service"
        '
        'XarchiverPassword_lbl
        '
        Me.XarchiverPassword_lbl.AutoSize = True
        Me.XarchiverPassword_lbl.Location = New System.Drawing.Point(130, 22)
        Me.XarchiverPassword_lbl.Name = "XarchiverPassword_lbl"
        Me.XarchiverPassword_lbl.Size = New System.Drawing.Size(101, 15)
        Me.XarchiverPassword_lbl.TabIndex = 59
        Me.XarchiverPassword_lbl.Text = "Server Password"
        '
        'EmailWebcastURL_label
        '
        Me.EmailWebcastURL_label.AutoSize = True
        Me.EmailWebcastURL_label.Location = New System.Drawing.Point(115, 87)
        Me.EmailWebcastURL_label.Name = "EmailWebcastURL_label"
        Me.EmailWebcastURL_label.Size = New System.Drawing.Size(116, 15)
        Me.EmailWebcastURL_label.TabIndex = 57
        Me.EmailWebcastURL_label.Text = "Email Webcast Link"
        '
        'PublishingSecurity
        '
        Me.PublishingSecurity.BackgroundImage = CType(resources.GetObject("PublishingSecurity.BackgroundImage"), System.Drawing.Image)
        Me.PublishingSecurity.Controls.Add(Me.RetypeWMSPassword_label)
        Me.PublishingSecurity.Controls.Add(Me.PublishPointPassword_verify_tbox)
        Me.PublishingSecurity.Controls.Add(Me.PublishPointFlags_tbox)
        Me.PublishingSecurity.Controls.Add(Me.PublishPointSite_tbox)
        Me.PublishingSecurity.Controls.Add(Me.PublishPointRealm_tbox)
        Me.PublishingSecurity.Controls.Add(Me.PublishPointPassword_tbox)
        Me.PublishingSecurity.Controls.Add(Me.PublishPointUserName_tbox)
        Me.PublishingSecurity.Controls.Add(Me.Label24)
        Me.PublishingSecurity.Controls.Add(Me.Label23)
        Me.PublishingSecurity.Controls.Add(Me.Label14)
        Me.PublishingSecurity.Controls.Add(Me.Label11)
        Me.PublishingSecurity.Controls.Add(Me.Label10)
        Me.PublishingSecurity.Location = New System.Drawing.Point(4, 24)
        Me.PublishingSecurity.Name = "PublishingSecurity"
        Me.PublishingSecurity.Size = New System.Drawing.Size(589, 308)
        Me.PublishingSecurity.TabIndex = 4
        Me.PublishingSecurity.Text = "WMS Security"
        Me.PublishingSecurity.UseVisualStyleBackColor = True
        '
        'RetypeWMSPassword_label
        '
        Me.RetypeWMSPassword_label.AutoSize = True
        Me.RetypeWMSPassword_label.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RetypeWMSPassword_label.Location = New System.Drawing.Point(145, 95)
        Me.RetypeWMSPassword_label.Name = "RetypeWMSPassword_label"
        Me.RetypeWMSPassword_label.Size = New System.Drawing.Size(104, 15)
        Me.RetypeWMSPassword_label.TabIndex = 66
        Me.RetypeWMSPassword_label.Text = "Retype Password"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(211, 188)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(38, 15)
        Me.Label24.TabIndex = 60
        Me.Label24.Text = "Flags"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(128, 157)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(121, 15)
        Me.Label23.TabIndex = 59
        Me.Label23.Text = "Publishing Point Site"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(112, 126)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(137, 15)
        Me.Label14.TabIndex = 58
        Me.Label14.Text = "Publishing Point Realm"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(93, 63)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(156, 15)
        Me.Label11.TabIndex = 57
        Me.Label11.Text = "Publishing Point Password"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(90, 32)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(159, 15)
        Me.Label10.TabIndex = 56
        Me.Label10.Text = "Publishing Point Username"
        '
        'FTPAccount
        '
        Me.FTPAccount.BackgroundImage = CType(resources.GetObject("FTPAccount.BackgroundImage"), System.Drawing.Image)
        Me.FTPAccount.Controls.Add(Me.WebcastfromShareFolder_cbox)
        Me.FTPAccount.Controls.Add(Me.ActivateUserAccount_btn)
        Me.FTPAccount.Controls.Add(Me.WebcastFromShareFolder_label)
        Me.FTPAccount.Controls.Add(Me.UseFTPDelivery_cbox)
        Me.FTPAccount.Controls.Add(Me.UseFTP_label)
        Me.FTPAccount.Controls.Add(Me.VerifySlideTransfers_cbox)
        Me.FTPAccount.Controls.Add(Me.VerifySlideTransfers_label)
        Me.FTPAccount.Controls.Add(Me.RetypePassword_FTP_label)
        Me.FTPAccount.Controls.Add(Me.FTPAccountPassword_verify_tbox)
        Me.FTPAccount.Controls.Add(Me.Use_Ftp_Subdirectory_lbl)
        Me.FTPAccount.Controls.Add(Me.UseFTPSubdirect_Cbox)
        Me.FTPAccount.Controls.Add(Me.FTP_SubDirectory_Label)
        Me.FTPAccount.Controls.Add(Me.FTPSubDirect_tbox)
        Me.FTPAccount.Controls.Add(Me.FTPServerPort)
        Me.FTPAccount.Controls.Add(Me.Label25)
        Me.FTPAccount.Controls.Add(Me.CheckFTPAccount_btn)
        Me.FTPAccount.Controls.Add(Me.FTPAccountPassword_tbox)
        Me.FTPAccount.Controls.Add(Me.FTPAccount_tbox)
        Me.FTPAccount.Controls.Add(Me.FTPPassword_label)
        Me.FTPAccount.Controls.Add(Me.FTPUserName_label)
        Me.FTPAccount.Controls.Add(Me.Label2)
        Me.FTPAccount.Controls.Add(Me.FTPServer)
        Me.FTPAccount.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FTPAccount.Location = New System.Drawing.Point(4, 24)
        Me.FTPAccount.Name = "FTPAccount"
        Me.FTPAccount.Size = New System.Drawing.Size(589, 308)
        Me.FTPAccount.TabIndex = 5
        Me.FTPAccount.Text = "FTP"
        Me.FTPAccount.UseVisualStyleBackColor = True
        '
        'WebcastFromShareFolder_label
        '
        Me.WebcastFromShareFolder_label.AutoSize = True
        Me.WebcastFromShareFolder_label.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WebcastFromShareFolder_label.Location = New System.Drawing.Point(271, 154)
        Me.WebcastFromShareFolder_label.Name = "WebcastFromShareFolder_label"
        Me.WebcastFromShareFolder_label.Size = New System.Drawing.Size(161, 15)
        Me.WebcastFromShareFolder_label.TabIndex = 69
        Me.WebcastFromShareFolder_label.Text = "Webcast From Share Folder"
        '
        'UseFTP_label
        '
        Me.UseFTP_label.AutoSize = True
        Me.UseFTP_label.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UseFTP_label.Location = New System.Drawing.Point(331, 214)
        Me.UseFTP_label.Name = "UseFTP_label"
        Me.UseFTP_label.Size = New System.Drawing.Size(101, 15)
        Me.UseFTP_label.TabIndex = 73
        Me.UseFTP_label.Text = "Use FTP Delivery"
        '
        'VerifySlideTransfers_label
        '
        Me.VerifySlideTransfers_label.AutoSize = True
        Me.VerifySlideTransfers_label.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VerifySlideTransfers_label.Location = New System.Drawing.Point(96, 213)
        Me.VerifySlideTransfers_label.Name = "VerifySlideTransfers_label"
        Me.VerifySlideTransfers_label.Size = New System.Drawing.Size(122, 15)
        Me.VerifySlideTransfers_label.TabIndex = 71
        Me.VerifySlideTransfers_label.Text = "Verify Slide Transfers"
        '
        'RetypePassword_FTP_label
        '
        Me.RetypePassword_FTP_label.AutoSize = True
        Me.RetypePassword_FTP_label.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RetypePassword_FTP_label.Location = New System.Drawing.Point(114, 124)
        Me.RetypePassword_FTP_label.Name = "RetypePassword_FTP_label"
        Me.RetypePassword_FTP_label.Size = New System.Drawing.Size(104, 15)
        Me.RetypePassword_FTP_label.TabIndex = 70
        Me.RetypePassword_FTP_label.Text = "Retype Password"
        '
        'Use_Ftp_Subdirectory_lbl
        '
        Me.Use_Ftp_Subdirectory_lbl.AutoSize = True
        Me.Use_Ftp_Subdirectory_lbl.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Use_Ftp_Subdirectory_lbl.Location = New System.Drawing.Point(92, 152)
        Me.Use_Ftp_Subdirectory_lbl.Name = "Use_Ftp_Subdirectory_lbl"
        Me.Use_Ftp_Subdirectory_lbl.Size = New System.Drawing.Size(126, 15)
        Me.Use_Ftp_Subdirectory_lbl.TabIndex = 62
        Me.Use_Ftp_Subdirectory_lbl.Text = "Use FTP Subdirectory"
        '
        'FTP_SubDirectory_Label
        '
        Me.FTP_SubDirectory_Label.AutoSize = True
        Me.FTP_SubDirectory_Label.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FTP_SubDirectory_Label.Location = New System.Drawing.Point(118, 182)
        Me.FTP_SubDirectory_Label.Name = "FTP_SubDirectory_Label"
        Me.FTP_SubDirectory_Label.Size = New System.Drawing.Size(100, 15)
        Me.FTP_SubDirectory_Label.TabIndex = 61
        Me.FTP_SubDirectory_Label.Text = "FTP Subdirectory"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(126, 38)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(92, 15)
        Me.Label25.TabIndex = 38
        Me.Label25.Text = "FTP Server Port"
        '
        'CheckFTPAccount_btn
        '
        Me.CheckFTPAccount_btn.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.CheckFTPAccount_btn.BackgroundImage = My.Resources.Resources.topbuttons5
        Me.CheckFTPAccount_btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CheckFTPAccount_btn.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckFTPAccount_btn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckFTPAccount_btn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckFTPAccount_btn.Location = New System.Drawing.Point(90, 266)
        Me.CheckFTPAccount_btn.Name = "CheckFTPAccount_btn"
        Me.CheckFTPAccount_btn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckFTPAccount_btn.Size = New System.Drawing.Size(217, 30)
        Me.CheckFTPAccount_btn.TabIndex = 8
        Me.CheckFTPAccount_btn.Text = "Check the FTP Account"
        Me.CheckFTPAccount_btn.UseVisualStyleBackColor = False
        '
        'FTPPassword_label
        '
        Me.FTPPassword_label.AutoSize = True
        Me.FTPPassword_label.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FTPPassword_label.Location = New System.Drawing.Point(130, 95)
        Me.FTPPassword_label.Name = "FTPPassword_label"
        Me.FTPPassword_label.Size = New System.Drawing.Size(88, 15)
        Me.FTPPassword_label.TabIndex = 57
        Me.FTPPassword_label.Text = "FTP Password"
        '
        'FTPUserName_label
        '
        Me.FTPUserName_label.AutoSize = True
        Me.FTPUserName_label.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FTPUserName_label.Location = New System.Drawing.Point(127, 67)
        Me.FTPUserName_label.Name = "FTPUserName_label"
        Me.FTPUserName_label.Size = New System.Drawing.Size(91, 15)
        Me.FTPUserName_label.TabIndex = 57
        Me.FTPUserName_label.Text = "FTP Username"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(151, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 15)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "FTP Server"
        '
        'Local
        '
        Me.Local.BackgroundImage = My.Resources.Resources.gradientsimple10
        Me.Local.Controls.Add(Me.SMTP_useTLS_cbox)
        Me.Local.Controls.Add(Me.UseTLS_label)
        Me.Local.Controls.Add(Me.smtpport_tbox)
        Me.Local.Controls.Add(Me.smtpport_label)
        Me.Local.Controls.Add(Me.RetypePassword_SMTP_Label)
        Me.Local.Controls.Add(Me.SMTPPassword_verify_tbox)
        Me.Local.Controls.Add(Me.Check_SMTP_Button)
        Me.Local.Controls.Add(Me.SMTPPassword_label)
        Me.Local.Controls.Add(Me.SMTPPassword_tbox)
        Me.Local.Controls.Add(Me.SMTPUsernam_label)
        Me.Local.Controls.Add(Me.SMTPUsername_tbox)
        Me.Local.Controls.Add(Me.LocalAdminEmail_tbox)
        Me.Local.Controls.Add(Me.Local_Admin_Email_label)
        Me.Local.Controls.Add(Me.UseLocalSMPT_cbox)
        Me.Local.Controls.Add(Me.SMTPServer_tbox)
        Me.Local.Controls.Add(Me.Use_Local_SMTP_txt)
        Me.Local.Controls.Add(Me.SMTP_Server_txt)
        Me.Local.Location = New System.Drawing.Point(4, 24)
        Me.Local.Name = "Local"
        Me.Local.Size = New System.Drawing.Size(589, 308)
        Me.Local.TabIndex = 6
        Me.Local.Text = "SMTP"
        Me.Local.UseVisualStyleBackColor = True
        '
        'UseTLS_label
        '
        Me.UseTLS_label.AutoSize = True
        Me.UseTLS_label.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UseTLS_label.Location = New System.Drawing.Point(379, 179)
        Me.UseTLS_label.Name = "UseTLS_label"
        Me.UseTLS_label.Size = New System.Drawing.Size(55, 15)
        Me.UseTLS_label.TabIndex = 69
        Me.UseTLS_label.Text = "Use TLS"
        '
        'smtpport_label
        '
        Me.smtpport_label.AutoSize = True
        Me.smtpport_label.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.smtpport_label.Location = New System.Drawing.Point(206, 179)
        Me.smtpport_label.Name = "smtpport_label"
        Me.smtpport_label.Size = New System.Drawing.Size(64, 15)
        Me.smtpport_label.TabIndex = 67
        Me.smtpport_label.Text = "SMTP Port"
        '
        'RetypePassword_SMTP_Label
        '
        Me.RetypePassword_SMTP_Label.AutoSize = True
        Me.RetypePassword_SMTP_Label.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RetypePassword_SMTP_Label.Location = New System.Drawing.Point(166, 148)
        Me.RetypePassword_SMTP_Label.Name = "RetypePassword_SMTP_Label"
        Me.RetypePassword_SMTP_Label.Size = New System.Drawing.Size(104, 15)
        Me.RetypePassword_SMTP_Label.TabIndex = 66
        Me.RetypePassword_SMTP_Label.Text = "Retype Password"
        '
        'SMTPPassword_label
        '
        Me.SMTPPassword_label.AutoSize = True
        Me.SMTPPassword_label.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SMTPPassword_label.Location = New System.Drawing.Point(172, 116)
        Me.SMTPPassword_label.Name = "SMTPPassword_label"
        Me.SMTPPassword_label.Size = New System.Drawing.Size(98, 15)
        Me.SMTPPassword_label.TabIndex = 63
        Me.SMTPPassword_label.Text = "SMTP Password"
        '
        'SMTPUsernam_label
        '
        Me.SMTPUsernam_label.AutoSize = True
        Me.SMTPUsernam_label.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SMTPUsernam_label.Location = New System.Drawing.Point(169, 82)
        Me.SMTPUsernam_label.Name = "SMTPUsernam_label"
        Me.SMTPUsernam_label.Size = New System.Drawing.Size(101, 15)
        Me.SMTPUsernam_label.TabIndex = 61
        Me.SMTPUsernam_label.Text = "SMTP Username"
        '
        'Local_Admin_Email_label
        '
        Me.Local_Admin_Email_label.AutoSize = True
        Me.Local_Admin_Email_label.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Local_Admin_Email_label.Location = New System.Drawing.Point(110, 212)
        Me.Local_Admin_Email_label.Name = "Local_Admin_Email_label"
        Me.Local_Admin_Email_label.Size = New System.Drawing.Size(160, 15)
        Me.Local_Admin_Email_label.TabIndex = 59
        Me.Local_Admin_Email_label.Text = "Administrator Email Account"
        '
        'Use_Local_SMTP_txt
        '
        Me.Use_Local_SMTP_txt.AutoSize = True
        Me.Use_Local_SMTP_txt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Use_Local_SMTP_txt.Location = New System.Drawing.Point(134, 20)
        Me.Use_Local_SMTP_txt.Name = "Use_Local_SMTP_txt"
        Me.Use_Local_SMTP_txt.Size = New System.Drawing.Size(136, 15)
        Me.Use_Local_SMTP_txt.TabIndex = 56
        Me.Use_Local_SMTP_txt.Text = "Use Local SMTP Email "
        '
        'SMTP_Server_txt
        '
        Me.SMTP_Server_txt.AutoSize = True
        Me.SMTP_Server_txt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SMTP_Server_txt.Location = New System.Drawing.Point(193, 50)
        Me.SMTP_Server_txt.Name = "SMTP_Server_txt"
        Me.SMTP_Server_txt.Size = New System.Drawing.Size(77, 15)
        Me.SMTP_Server_txt.TabIndex = 55
        Me.SMTP_Server_txt.Text = "SMTP Server"
        '
        'WebPlayer
        '
        Me.WebPlayer.BackgroundImage = My.Resources.Resources.gradientsimple10
        Me.WebPlayer.Controls.Add(Me.AutoCaptionOn_cbox)
        Me.WebPlayer.Controls.Add(Me.ForceCaptioningOn_label)
        Me.WebPlayer.Controls.Add(Me.UseCaptionURLinPlayers_cbox)
        Me.WebPlayer.Controls.Add(Me.UseCaptionURLinPlayer_label)
        Me.WebPlayer.Controls.Add(Me.Label31)
        Me.WebPlayer.Controls.Add(Me.WebCaptionURL_tbox)
        Me.WebPlayer.Controls.Add(Me.EnableCustomStartSlide_cbox)
        Me.WebPlayer.Controls.Add(Me.Label30)
        Me.WebPlayer.Controls.Add(Me.EnabledSilverlightButtons_tbox)
        Me.WebPlayer.Controls.Add(Me.EnabledSilverightButtons_label)
        Me.WebPlayer.Controls.Add(Me.GenerateMP3_cbox)
        Me.WebPlayer.Controls.Add(Me.GenerateMP3_label)
        Me.WebPlayer.Controls.Add(Me.CustomizedPlayerFiles_cbox)
        Me.WebPlayer.Controls.Add(Me.UseCustomPlayerFiles)
        Me.WebPlayer.Controls.Add(Me.SuppressSlideTiming_cbox)
        Me.WebPlayer.Controls.Add(Me.BypassSlideTiming_label)
        Me.WebPlayer.Controls.Add(Me.ByPassWVXUpload_cbox)
        Me.WebPlayer.Controls.Add(Me.Label17)
        Me.WebPlayer.Controls.Add(Me.Label27)
        Me.WebPlayer.Controls.Add(Me.SilverlightSkin_Tbox)
        Me.WebPlayer.Location = New System.Drawing.Point(4, 24)
        Me.WebPlayer.Name = "WebPlayer"
        Me.WebPlayer.Size = New System.Drawing.Size(589, 308)
        Me.WebPlayer.TabIndex = 7
        Me.WebPlayer.Text = "Web/Podcast"
        Me.WebPlayer.UseVisualStyleBackColor = True
        '
        'ForceCaptioningOn_label
        '
        Me.ForceCaptioningOn_label.AutoSize = True
        Me.ForceCaptioningOn_label.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForceCaptioningOn_label.Location = New System.Drawing.Point(65, 192)
        Me.ForceCaptioningOn_label.Name = "ForceCaptioningOn_label"
        Me.ForceCaptioningOn_label.Size = New System.Drawing.Size(160, 15)
        Me.ForceCaptioningOn_label.TabIndex = 71
        Me.ForceCaptioningOn_label.Text = "Auto Caption On (Silverlight)"
        '
        'UseCaptionURLinPlayer_label
        '
        Me.UseCaptionURLinPlayer_label.AutoSize = True
        Me.UseCaptionURLinPlayer_label.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UseCaptionURLinPlayer_label.Location = New System.Drawing.Point(302, 156)
        Me.UseCaptionURLinPlayer_label.Name = "UseCaptionURLinPlayer_label"
        Me.UseCaptionURLinPlayer_label.Size = New System.Drawing.Size(182, 15)
        Me.UseCaptionURLinPlayer_label.TabIndex = 69
        Me.UseCaptionURLinPlayer_label.Text = "Use Web Caption URL in Player"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(56, 239)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(106, 15)
        Me.Label31.TabIndex = 68
        Me.Label31.Text = "Web Caption URL"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(9, 118)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(216, 15)
        Me.Label30.TabIndex = 65
        Me.Label30.Text = "Enable Custom Start Slide (Silverlight)"
        '
        'EnabledSilverightButtons_label
        '
        Me.EnabledSilverightButtons_label.AutoSize = True
        Me.EnabledSilverightButtons_label.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnabledSilverightButtons_label.Location = New System.Drawing.Point(74, 83)
        Me.EnabledSilverightButtons_label.Name = "EnabledSilverightButtons_label"
        Me.EnabledSilverightButtons_label.Size = New System.Drawing.Size(151, 15)
        Me.EnabledSilverightButtons_label.TabIndex = 63
        Me.EnabledSilverightButtons_label.Text = "Enabled Silveright Buttons"
        '
        'GenerateMP3_label
        '
        Me.GenerateMP3_label.AutoSize = True
        Me.GenerateMP3_label.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GenerateMP3_label.Location = New System.Drawing.Point(110, 156)
        Me.GenerateMP3_label.Name = "GenerateMP3_label"
        Me.GenerateMP3_label.Size = New System.Drawing.Size(115, 15)
        Me.GenerateMP3_label.TabIndex = 62
        Me.GenerateMP3_label.Text = "Generate MP3 Files"
        '
        'UseCustomPlayerFiles
        '
        Me.UseCustomPlayerFiles.AutoSize = True
        Me.UseCustomPlayerFiles.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UseCustomPlayerFiles.Location = New System.Drawing.Point(315, 119)
        Me.UseCustomPlayerFiles.Name = "UseCustomPlayerFiles"
        Me.UseCustomPlayerFiles.Size = New System.Drawing.Size(169, 15)
        Me.UseCustomPlayerFiles.TabIndex = 60
        Me.UseCustomPlayerFiles.Text = "Use Customized  Player Files"
        '
        'BypassSlideTiming_label
        '
        Me.BypassSlideTiming_label.AutoSize = True
        Me.BypassSlideTiming_label.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BypassSlideTiming_label.Location = New System.Drawing.Point(351, 82)
        Me.BypassSlideTiming_label.Name = "BypassSlideTiming_label"
        Me.BypassSlideTiming_label.Size = New System.Drawing.Size(133, 15)
        Me.BypassSlideTiming_label.TabIndex = 58
        Me.BypassSlideTiming_label.Text = "Suppress Slide Timing"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(323, 45)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(161, 15)
        Me.Label17.TabIndex = 56
        Me.Label17.Text = "Bypass Live WVX Uploading"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(36, 46)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(189, 15)
        Me.Label27.TabIndex = 55
        Me.Label27.Text = "Silverlight Skin (Web Color Code)"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(12, 364)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(48, 18)
        Me.Label9.TabIndex = 50
        Me.Label9.Text = "Status:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Statuscode_tb
        '
        Me.Statuscode_tb.BackColor = System.Drawing.Color.Transparent
        Me.Statuscode_tb.Cursor = System.Windows.Forms.Cursors.Default
        Me.Statuscode_tb.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Statuscode_tb.ForeColor = System.Drawing.Color.Black
        Me.Statuscode_tb.Location = New System.Drawing.Point(60, 365)
        Me.Statuscode_tb.Name = "Statuscode_tb"
        Me.Statuscode_tb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Statuscode_tb.Size = New System.Drawing.Size(126, 18)
        Me.Statuscode_tb.TabIndex = 49
        Me.Statuscode_tb.Text = "00"
        Me.Statuscode_tb.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CopySettings_btn
        '
        Me.CopySettings_btn.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.CopySettings_btn.BackgroundImage = CType(resources.GetObject("CopySettings_btn.BackgroundImage"), System.Drawing.Image)
        Me.CopySettings_btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CopySettings_btn.Cursor = System.Windows.Forms.Cursors.Default
        Me.CopySettings_btn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopySettings_btn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CopySettings_btn.Location = New System.Drawing.Point(257, 357)
        Me.CopySettings_btn.Name = "CopySettings_btn"
        Me.CopySettings_btn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CopySettings_btn.Size = New System.Drawing.Size(118, 30)
        Me.CopySettings_btn.TabIndex = 51
        Me.CopySettings_btn.Text = "Backup Settings"
        Me.CopySettings_btn.UseVisualStyleBackColor = True
        '
        'ZenleRiaConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(613, 396)
        Me.ControlBox = False
        Me.Controls.Add(Me.CopySettings_btn)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.Save)
        Me.Controls.Add(Me.Statuscode_tb)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ZenleRiaConfig"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ZenleRia Studio Configuration"
        Me.TopMost = True
        Me.TabControl1.ResumeLayout(False)
        Me.User.ResumeLayout(False)
        Me.User.PerformLayout()
        Me.DeviceSettings.ResumeLayout(False)
        Me.DeviceSettings.PerformLayout()
        Me.ServerSettings.ResumeLayout(False)
        Me.ServerSettings.PerformLayout()
        Me.Xarchiver.ResumeLayout(False)
        Me.Xarchiver.PerformLayout()
        Me.PublishingSecurity.ResumeLayout(False)
        Me.PublishingSecurity.PerformLayout()
        Me.FTPAccount.ResumeLayout(False)
        Me.FTPAccount.PerformLayout()
        Me.Local.ResumeLayout(False)
        Me.Local.PerformLayout()
        Me.WebPlayer.ResumeLayout(False)
        Me.WebPlayer.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
