<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Registration
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Registration))
        Me.Registration_label = New System.Windows.Forms.Label()
        Me.ChallengeCode1_tbox = New System.Windows.Forms.TextBox()
        Me.ChallengeCode2_tbox = New System.Windows.Forms.TextBox()
        Me.ChallengeCode3_tbox = New System.Windows.Forms.TextBox()
        Me.ChallengeCode4_tbox = New System.Windows.Forms.TextBox()
        Me.ChallengeBoxBreakers_txt = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ReponseCode4_tbox = New System.Windows.Forms.TextBox()
        Me.ReponseCode3_tbox = New System.Windows.Forms.TextBox()
        Me.ReponseCode2_tbox = New System.Windows.Forms.TextBox()
        Me.ReponseCode1_tbox = New System.Windows.Forms.TextBox()
        Me.RegistrationResponseLabel = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.RegistrationStatus_label = New System.Windows.Forms.Label()
        Me.SubmitRegistration_btn = New System.Windows.Forms.Button()
        Me.AthorizationFormClose_btn = New System.Windows.Forms.Button()
        Me.CoptRegistrationCode_btn = New System.Windows.Forms.Button()
        Me.PasteResponse_btn = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.RegistrationTab = New System.Windows.Forms.TabPage()
        Me.HardwareStatusCopy_btn = New System.Windows.Forms.Button()
        Me.HardwareStatus_tbox = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.RegistrationWebpage_btn = New System.Windows.Forms.Button()
        Me.ResponseGeneratorTab = New System.Windows.Forms.TabPage()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.StudioProGenerator_CopyCode_btn = New System.Windows.Forms.Button()
        Me.StudioProGenerator_ReponseCode2_tbox = New System.Windows.Forms.TextBox()
        Me.StudioProGenerator_ReponseCode3_tbox = New System.Windows.Forms.TextBox()
        Me.StudioProGenerator_ReponseCode4_tbox = New System.Windows.Forms.TextBox()
        Me.StudioProGenerator_ReponseCode1_tbox = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Generator_Close_btn = New System.Windows.Forms.Button()
        Me.Generator_AthorizationCodeBox_tbox = New System.Windows.Forms.TextBox()
        Me.Generator_ChallengeCode3_tbox = New System.Windows.Forms.TextBox()
        Me.Generator_SubmitAuthorizationCode_btn = New System.Windows.Forms.Button()
        Me.Response_Registration_Paste_btn = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ResponseRegistration_label = New System.Windows.Forms.Label()
        Me.Generator_ChallengeCode1_tbox = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Generator_ChallengeCode2_tbox = New System.Windows.Forms.TextBox()
        Me.Generator_CopyCode_btn = New System.Windows.Forms.Button()
        Me.Generator_ReponseCode2_tbox = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Generator_ReponseCode3_tbox = New System.Windows.Forms.TextBox()
        Me.Generator_ReponseCode4_tbox = New System.Windows.Forms.TextBox()
        Me.Generator_ChallengeCode4_tbox = New System.Windows.Forms.TextBox()
        Me.Generator_ReponseCode1_tbox = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.RegistrationTab.SuspendLayout()
        Me.ResponseGeneratorTab.SuspendLayout()
        Me.SuspendLayout()
        '
        'Registration_label
        '
        Me.Registration_label.AutoSize = True
        Me.Registration_label.BackColor = System.Drawing.Color.Transparent
        Me.Registration_label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Registration_label.Location = New System.Drawing.Point(165, 21)
        Me.Registration_label.Name = "Registration_label"
        Me.Registration_label.Size = New System.Drawing.Size(176, 16)
        Me.Registration_label.TabIndex = 0
        Me.Registration_label.Text = "Registration Challenge Code:"
        '
        'ChallengeCode1_tbox
        '
        Me.ChallengeCode1_tbox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ChallengeCode1_tbox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ChallengeCode1_tbox.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChallengeCode1_tbox.Location = New System.Drawing.Point(99, 49)
        Me.ChallengeCode1_tbox.Name = "ChallengeCode1_tbox"
        Me.ChallengeCode1_tbox.Size = New System.Drawing.Size(46, 22)
        Me.ChallengeCode1_tbox.TabIndex = 1
        Me.ChallengeCode1_tbox.Text = "XXXX"
        Me.ChallengeCode1_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ChallengeCode2_tbox
        '
        Me.ChallengeCode2_tbox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ChallengeCode2_tbox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ChallengeCode2_tbox.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChallengeCode2_tbox.Location = New System.Drawing.Point(179, 49)
        Me.ChallengeCode2_tbox.Name = "ChallengeCode2_tbox"
        Me.ChallengeCode2_tbox.Size = New System.Drawing.Size(46, 22)
        Me.ChallengeCode2_tbox.TabIndex = 2
        Me.ChallengeCode2_tbox.Text = "XXXX"
        Me.ChallengeCode2_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ChallengeCode3_tbox
        '
        Me.ChallengeCode3_tbox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ChallengeCode3_tbox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ChallengeCode3_tbox.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChallengeCode3_tbox.Location = New System.Drawing.Point(259, 49)
        Me.ChallengeCode3_tbox.Name = "ChallengeCode3_tbox"
        Me.ChallengeCode3_tbox.Size = New System.Drawing.Size(46, 22)
        Me.ChallengeCode3_tbox.TabIndex = 3
        Me.ChallengeCode3_tbox.Text = "XXXX"
        Me.ChallengeCode3_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ChallengeCode4_tbox
        '
        Me.ChallengeCode4_tbox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ChallengeCode4_tbox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ChallengeCode4_tbox.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChallengeCode4_tbox.Location = New System.Drawing.Point(339, 49)
        Me.ChallengeCode4_tbox.Name = "ChallengeCode4_tbox"
        Me.ChallengeCode4_tbox.Size = New System.Drawing.Size(46, 22)
        Me.ChallengeCode4_tbox.TabIndex = 4
        Me.ChallengeCode4_tbox.Text = "XXXX"
        Me.ChallengeCode4_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ChallengeBoxBreakers_txt
        '
        Me.ChallengeBoxBreakers_txt.AutoSize = True
        Me.ChallengeBoxBreakers_txt.BackColor = System.Drawing.Color.Transparent
        Me.ChallengeBoxBreakers_txt.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChallengeBoxBreakers_txt.Location = New System.Drawing.Point(155, 47)
        Me.ChallengeBoxBreakers_txt.Name = "ChallengeBoxBreakers_txt"
        Me.ChallengeBoxBreakers_txt.Size = New System.Drawing.Size(13, 18)
        Me.ChallengeBoxBreakers_txt.TabIndex = 5
        Me.ChallengeBoxBreakers_txt.Text = "-"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(236, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(13, 18)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "-"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(317, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 18)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "-"
        '
        'ReponseCode4_tbox
        '
        Me.ReponseCode4_tbox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ReponseCode4_tbox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ReponseCode4_tbox.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReponseCode4_tbox.Location = New System.Drawing.Point(339, 107)
        Me.ReponseCode4_tbox.Name = "ReponseCode4_tbox"
        Me.ReponseCode4_tbox.Size = New System.Drawing.Size(46, 22)
        Me.ReponseCode4_tbox.TabIndex = 11
        Me.ReponseCode4_tbox.Text = "XXXX"
        Me.ReponseCode4_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ReponseCode4_tbox.WordWrap = False
        '
        'ReponseCode3_tbox
        '
        Me.ReponseCode3_tbox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ReponseCode3_tbox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ReponseCode3_tbox.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReponseCode3_tbox.Location = New System.Drawing.Point(259, 107)
        Me.ReponseCode3_tbox.Name = "ReponseCode3_tbox"
        Me.ReponseCode3_tbox.Size = New System.Drawing.Size(46, 22)
        Me.ReponseCode3_tbox.TabIndex = 10
        Me.ReponseCode3_tbox.Text = "XXXX"
        Me.ReponseCode3_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ReponseCode3_tbox.WordWrap = False
        '
        'ReponseCode2_tbox
        '
        Me.ReponseCode2_tbox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ReponseCode2_tbox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ReponseCode2_tbox.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReponseCode2_tbox.Location = New System.Drawing.Point(179, 107)
        Me.ReponseCode2_tbox.Name = "ReponseCode2_tbox"
        Me.ReponseCode2_tbox.Size = New System.Drawing.Size(46, 22)
        Me.ReponseCode2_tbox.TabIndex = 9
        Me.ReponseCode2_tbox.Text = "XXXX"
        Me.ReponseCode2_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ReponseCode2_tbox.WordWrap = False
        '
        'ReponseCode1_tbox
        '
        Me.ReponseCode1_tbox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ReponseCode1_tbox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ReponseCode1_tbox.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReponseCode1_tbox.Location = New System.Drawing.Point(99, 107)
        Me.ReponseCode1_tbox.Name = "ReponseCode1_tbox"
        Me.ReponseCode1_tbox.Size = New System.Drawing.Size(46, 22)
        Me.ReponseCode1_tbox.TabIndex = 8
        Me.ReponseCode1_tbox.Text = "XXXX"
        Me.ReponseCode1_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ReponseCode1_tbox.WordWrap = False
        '
        'RegistrationResponseLabel
        '
        Me.RegistrationResponseLabel.AutoSize = True
        Me.RegistrationResponseLabel.BackColor = System.Drawing.Color.Transparent
        Me.RegistrationResponseLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegistrationResponseLabel.Location = New System.Drawing.Point(158, 81)
        Me.RegistrationResponseLabel.Name = "RegistrationResponseLabel"
        Me.RegistrationResponseLabel.Size = New System.Drawing.Size(177, 16)
        Me.RegistrationResponseLabel.TabIndex = 12
        Me.RegistrationResponseLabel.Text = "Registration Response Code:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(317, 108)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(13, 18)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "-"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(236, 107)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(13, 18)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "-"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(155, 106)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(13, 18)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "-"
        '
        'RegistrationStatus_label
        '
        Me.RegistrationStatus_label.AutoSize = True
        Me.RegistrationStatus_label.BackColor = System.Drawing.Color.Transparent
        Me.RegistrationStatus_label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegistrationStatus_label.Location = New System.Drawing.Point(135, 152)
        Me.RegistrationStatus_label.Name = "RegistrationStatus_label"
        Me.RegistrationStatus_label.Size = New System.Drawing.Size(213, 16)
        Me.RegistrationStatus_label.TabIndex = 16
        Me.RegistrationStatus_label.Text = "Registration Status: Not Registered"
        Me.RegistrationStatus_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SubmitRegistration_btn
        '
        Me.SubmitRegistration_btn.BackgroundImage = CType(resources.GetObject("SubmitRegistration_btn.BackgroundImage"), System.Drawing.Image)
        Me.SubmitRegistration_btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.SubmitRegistration_btn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubmitRegistration_btn.Location = New System.Drawing.Point(23, 221)
        Me.SubmitRegistration_btn.Name = "SubmitRegistration_btn"
        Me.SubmitRegistration_btn.Size = New System.Drawing.Size(159, 32)
        Me.SubmitRegistration_btn.TabIndex = 18
        Me.SubmitRegistration_btn.Text = "Submit Response Code"
        Me.SubmitRegistration_btn.UseVisualStyleBackColor = True
        '
        'AthorizationFormClose_btn
        '
        Me.AthorizationFormClose_btn.BackgroundImage = CType(resources.GetObject("AthorizationFormClose_btn.BackgroundImage"), System.Drawing.Image)
        Me.AthorizationFormClose_btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.AthorizationFormClose_btn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AthorizationFormClose_btn.Location = New System.Drawing.Point(342, 221)
        Me.AthorizationFormClose_btn.Name = "AthorizationFormClose_btn"
        Me.AthorizationFormClose_btn.Size = New System.Drawing.Size(159, 32)
        Me.AthorizationFormClose_btn.TabIndex = 20
        Me.AthorizationFormClose_btn.Text = "Close"
        Me.AthorizationFormClose_btn.UseVisualStyleBackColor = True
        '
        'CoptRegistrationCode_btn
        '
        Me.CoptRegistrationCode_btn.BackgroundImage = CType(resources.GetObject("CoptRegistrationCode_btn.BackgroundImage"), System.Drawing.Image)
        Me.CoptRegistrationCode_btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CoptRegistrationCode_btn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CoptRegistrationCode_btn.Location = New System.Drawing.Point(389, 47)
        Me.CoptRegistrationCode_btn.Name = "CoptRegistrationCode_btn"
        Me.CoptRegistrationCode_btn.Size = New System.Drawing.Size(74, 25)
        Me.CoptRegistrationCode_btn.TabIndex = 22
        Me.CoptRegistrationCode_btn.Tag = "Copy Challenge Code to Clipboard"
        Me.CoptRegistrationCode_btn.Text = "Copy"
        Me.CoptRegistrationCode_btn.UseVisualStyleBackColor = True
        '
        'PasteResponse_btn
        '
        Me.PasteResponse_btn.BackgroundImage = CType(resources.GetObject("PasteResponse_btn.BackgroundImage"), System.Drawing.Image)
        Me.PasteResponse_btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PasteResponse_btn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasteResponse_btn.Location = New System.Drawing.Point(389, 105)
        Me.PasteResponse_btn.Name = "PasteResponse_btn"
        Me.PasteResponse_btn.Size = New System.Drawing.Size(74, 25)
        Me.PasteResponse_btn.TabIndex = 23
        Me.PasteResponse_btn.Tag = "Pase Response Code to Clipboard"
        Me.PasteResponse_btn.Text = "Paste"
        Me.PasteResponse_btn.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.RegistrationTab)
        Me.TabControl1.Controls.Add(Me.ResponseGeneratorTab)
        Me.TabControl1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.HotTrack = True
        Me.TabControl1.Location = New System.Drawing.Point(-1, 2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(12, 3)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(554, 289)
        Me.TabControl1.TabIndex = 24
        '
        'RegistrationTab
        '
        Me.RegistrationTab.BackgroundImage = CType(resources.GetObject("RegistrationTab.BackgroundImage"), System.Drawing.Image)
        Me.RegistrationTab.Controls.Add(Me.HardwareStatusCopy_btn)
        Me.RegistrationTab.Controls.Add(Me.HardwareStatus_tbox)
        Me.RegistrationTab.Controls.Add(Me.Label18)
        Me.RegistrationTab.Controls.Add(Me.RegistrationWebpage_btn)
        Me.RegistrationTab.Controls.Add(Me.ChallengeCode3_tbox)
        Me.RegistrationTab.Controls.Add(Me.SubmitRegistration_btn)
        Me.RegistrationTab.Controls.Add(Me.PasteResponse_btn)
        Me.RegistrationTab.Controls.Add(Me.Label1)
        Me.RegistrationTab.Controls.Add(Me.Registration_label)
        Me.RegistrationTab.Controls.Add(Me.Label2)
        Me.RegistrationTab.Controls.Add(Me.RegistrationResponseLabel)
        Me.RegistrationTab.Controls.Add(Me.RegistrationStatus_label)
        Me.RegistrationTab.Controls.Add(Me.CoptRegistrationCode_btn)
        Me.RegistrationTab.Controls.Add(Me.ChallengeBoxBreakers_txt)
        Me.RegistrationTab.Controls.Add(Me.ReponseCode4_tbox)
        Me.RegistrationTab.Controls.Add(Me.ReponseCode1_tbox)
        Me.RegistrationTab.Controls.Add(Me.ChallengeCode1_tbox)
        Me.RegistrationTab.Controls.Add(Me.Label5)
        Me.RegistrationTab.Controls.Add(Me.Label3)
        Me.RegistrationTab.Controls.Add(Me.ChallengeCode4_tbox)
        Me.RegistrationTab.Controls.Add(Me.ReponseCode3_tbox)
        Me.RegistrationTab.Controls.Add(Me.ReponseCode2_tbox)
        Me.RegistrationTab.Controls.Add(Me.ChallengeCode2_tbox)
        Me.RegistrationTab.Controls.Add(Me.AthorizationFormClose_btn)
        Me.RegistrationTab.Controls.Add(Me.Label4)
        Me.RegistrationTab.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegistrationTab.Location = New System.Drawing.Point(4, 24)
        Me.RegistrationTab.Name = "RegistrationTab"
        Me.RegistrationTab.Padding = New System.Windows.Forms.Padding(3)
        Me.RegistrationTab.Size = New System.Drawing.Size(546, 261)
        Me.RegistrationTab.TabIndex = 0
        Me.RegistrationTab.Text = "Registration"
        Me.RegistrationTab.UseVisualStyleBackColor = True
        '
        'HardwareStatusCopy_btn
        '
        Me.HardwareStatusCopy_btn.BackgroundImage = CType(resources.GetObject("HardwareStatusCopy_btn.BackgroundImage"), System.Drawing.Image)
        Me.HardwareStatusCopy_btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.HardwareStatusCopy_btn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HardwareStatusCopy_btn.Location = New System.Drawing.Point(301, 183)
        Me.HardwareStatusCopy_btn.Name = "HardwareStatusCopy_btn"
        Me.HardwareStatusCopy_btn.Size = New System.Drawing.Size(74, 25)
        Me.HardwareStatusCopy_btn.TabIndex = 27
        Me.HardwareStatusCopy_btn.Tag = "Copy Hadware Status to Clipboard"
        Me.HardwareStatusCopy_btn.Text = "Copy"
        Me.HardwareStatusCopy_btn.UseVisualStyleBackColor = True
        '
        'HardwareStatus_tbox
        '
        Me.HardwareStatus_tbox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.HardwareStatus_tbox.Enabled = False
        Me.HardwareStatus_tbox.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HardwareStatus_tbox.Location = New System.Drawing.Point(217, 186)
        Me.HardwareStatus_tbox.Name = "HardwareStatus_tbox"
        Me.HardwareStatus_tbox.ReadOnly = True
        Me.HardwareStatus_tbox.Size = New System.Drawing.Size(75, 22)
        Me.HardwareStatus_tbox.TabIndex = 26
        Me.HardwareStatus_tbox.Text = "XXXXXXX"
        Me.HardwareStatus_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(109, 188)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(108, 16)
        Me.Label18.TabIndex = 25
        Me.Label18.Text = "Hardware Status:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RegistrationWebpage_btn
        '
        Me.RegistrationWebpage_btn.BackgroundImage = CType(resources.GetObject("RegistrationWebpage_btn.BackgroundImage"), System.Drawing.Image)
        Me.RegistrationWebpage_btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.RegistrationWebpage_btn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegistrationWebpage_btn.Location = New System.Drawing.Point(182, 221)
        Me.RegistrationWebpage_btn.Name = "RegistrationWebpage_btn"
        Me.RegistrationWebpage_btn.Size = New System.Drawing.Size(159, 32)
        Me.RegistrationWebpage_btn.TabIndex = 24
        Me.RegistrationWebpage_btn.Text = "Online Registration Form"
        Me.RegistrationWebpage_btn.UseVisualStyleBackColor = True
        '
        'ResponseGeneratorTab
        '
        Me.ResponseGeneratorTab.BackgroundImage = CType(resources.GetObject("ResponseGeneratorTab.BackgroundImage"), System.Drawing.Image)
        Me.ResponseGeneratorTab.Controls.Add(Me.Label17)
        Me.ResponseGeneratorTab.Controls.Add(Me.Label8)
        Me.ResponseGeneratorTab.Controls.Add(Me.StudioProGenerator_CopyCode_btn)
        Me.ResponseGeneratorTab.Controls.Add(Me.StudioProGenerator_ReponseCode2_tbox)
        Me.ResponseGeneratorTab.Controls.Add(Me.StudioProGenerator_ReponseCode3_tbox)
        Me.ResponseGeneratorTab.Controls.Add(Me.StudioProGenerator_ReponseCode4_tbox)
        Me.ResponseGeneratorTab.Controls.Add(Me.StudioProGenerator_ReponseCode1_tbox)
        Me.ResponseGeneratorTab.Controls.Add(Me.Label15)
        Me.ResponseGeneratorTab.Controls.Add(Me.Label16)
        Me.ResponseGeneratorTab.Controls.Add(Me.Label6)
        Me.ResponseGeneratorTab.Controls.Add(Me.Generator_Close_btn)
        Me.ResponseGeneratorTab.Controls.Add(Me.Generator_AthorizationCodeBox_tbox)
        Me.ResponseGeneratorTab.Controls.Add(Me.Generator_ChallengeCode3_tbox)
        Me.ResponseGeneratorTab.Controls.Add(Me.Generator_SubmitAuthorizationCode_btn)
        Me.ResponseGeneratorTab.Controls.Add(Me.Response_Registration_Paste_btn)
        Me.ResponseGeneratorTab.Controls.Add(Me.Label7)
        Me.ResponseGeneratorTab.Controls.Add(Me.ResponseRegistration_label)
        Me.ResponseGeneratorTab.Controls.Add(Me.Generator_ChallengeCode1_tbox)
        Me.ResponseGeneratorTab.Controls.Add(Me.Label9)
        Me.ResponseGeneratorTab.Controls.Add(Me.Label14)
        Me.ResponseGeneratorTab.Controls.Add(Me.Label10)
        Me.ResponseGeneratorTab.Controls.Add(Me.Generator_ChallengeCode2_tbox)
        Me.ResponseGeneratorTab.Controls.Add(Me.Generator_CopyCode_btn)
        Me.ResponseGeneratorTab.Controls.Add(Me.Generator_ReponseCode2_tbox)
        Me.ResponseGeneratorTab.Controls.Add(Me.Label11)
        Me.ResponseGeneratorTab.Controls.Add(Me.Generator_ReponseCode3_tbox)
        Me.ResponseGeneratorTab.Controls.Add(Me.Generator_ReponseCode4_tbox)
        Me.ResponseGeneratorTab.Controls.Add(Me.Generator_ChallengeCode4_tbox)
        Me.ResponseGeneratorTab.Controls.Add(Me.Generator_ReponseCode1_tbox)
        Me.ResponseGeneratorTab.Controls.Add(Me.Label13)
        Me.ResponseGeneratorTab.Controls.Add(Me.Label12)
        Me.ResponseGeneratorTab.Location = New System.Drawing.Point(4, 24)
        Me.ResponseGeneratorTab.Name = "ResponseGeneratorTab"
        Me.ResponseGeneratorTab.Padding = New System.Windows.Forms.Padding(3)
        Me.ResponseGeneratorTab.Size = New System.Drawing.Size(546, 261)
        Me.ResponseGeneratorTab.TabIndex = 1
        Me.ResponseGeneratorTab.Text = "Response Generator"
        Me.ResponseGeneratorTab.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(71, 126)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(402, 16)
        Me.Label17.TabIndex = 53
        Me.Label17.Text = "Registration Response Code: ZenleRia Studio Professional Edition:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(225, 151)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(13, 18)
        Me.Label8.TabIndex = 50
        Me.Label8.Text = "-"
        '
        'StudioProGenerator_CopyCode_btn
        '
        Me.StudioProGenerator_CopyCode_btn.BackgroundImage = CType(resources.GetObject("StudioProGenerator_CopyCode_btn.BackgroundImage"), System.Drawing.Image)
        Me.StudioProGenerator_CopyCode_btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.StudioProGenerator_CopyCode_btn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StudioProGenerator_CopyCode_btn.Location = New System.Drawing.Point(380, 148)
        Me.StudioProGenerator_CopyCode_btn.Name = "StudioProGenerator_CopyCode_btn"
        Me.StudioProGenerator_CopyCode_btn.Size = New System.Drawing.Size(75, 25)
        Me.StudioProGenerator_CopyCode_btn.TabIndex = 52
        Me.StudioProGenerator_CopyCode_btn.Tag = "Copy Response Code to Clipboard"
        Me.StudioProGenerator_CopyCode_btn.Text = "Copy"
        Me.StudioProGenerator_CopyCode_btn.UseVisualStyleBackColor = True
        '
        'StudioProGenerator_ReponseCode2_tbox
        '
        Me.StudioProGenerator_ReponseCode2_tbox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.StudioProGenerator_ReponseCode2_tbox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.StudioProGenerator_ReponseCode2_tbox.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StudioProGenerator_ReponseCode2_tbox.Location = New System.Drawing.Point(168, 151)
        Me.StudioProGenerator_ReponseCode2_tbox.Name = "StudioProGenerator_ReponseCode2_tbox"
        Me.StudioProGenerator_ReponseCode2_tbox.Size = New System.Drawing.Size(47, 22)
        Me.StudioProGenerator_ReponseCode2_tbox.TabIndex = 46
        Me.StudioProGenerator_ReponseCode2_tbox.Text = "XXXX"
        Me.StudioProGenerator_ReponseCode2_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.StudioProGenerator_ReponseCode2_tbox.WordWrap = False
        '
        'StudioProGenerator_ReponseCode3_tbox
        '
        Me.StudioProGenerator_ReponseCode3_tbox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.StudioProGenerator_ReponseCode3_tbox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.StudioProGenerator_ReponseCode3_tbox.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StudioProGenerator_ReponseCode3_tbox.Location = New System.Drawing.Point(248, 151)
        Me.StudioProGenerator_ReponseCode3_tbox.Name = "StudioProGenerator_ReponseCode3_tbox"
        Me.StudioProGenerator_ReponseCode3_tbox.Size = New System.Drawing.Size(47, 22)
        Me.StudioProGenerator_ReponseCode3_tbox.TabIndex = 47
        Me.StudioProGenerator_ReponseCode3_tbox.Text = "XXXX"
        Me.StudioProGenerator_ReponseCode3_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.StudioProGenerator_ReponseCode3_tbox.WordWrap = False
        '
        'StudioProGenerator_ReponseCode4_tbox
        '
        Me.StudioProGenerator_ReponseCode4_tbox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.StudioProGenerator_ReponseCode4_tbox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.StudioProGenerator_ReponseCode4_tbox.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StudioProGenerator_ReponseCode4_tbox.Location = New System.Drawing.Point(328, 151)
        Me.StudioProGenerator_ReponseCode4_tbox.Name = "StudioProGenerator_ReponseCode4_tbox"
        Me.StudioProGenerator_ReponseCode4_tbox.Size = New System.Drawing.Size(47, 22)
        Me.StudioProGenerator_ReponseCode4_tbox.TabIndex = 48
        Me.StudioProGenerator_ReponseCode4_tbox.Text = "XXXX"
        Me.StudioProGenerator_ReponseCode4_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.StudioProGenerator_ReponseCode4_tbox.WordWrap = False
        '
        'StudioProGenerator_ReponseCode1_tbox
        '
        Me.StudioProGenerator_ReponseCode1_tbox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.StudioProGenerator_ReponseCode1_tbox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.StudioProGenerator_ReponseCode1_tbox.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StudioProGenerator_ReponseCode1_tbox.Location = New System.Drawing.Point(88, 151)
        Me.StudioProGenerator_ReponseCode1_tbox.Name = "StudioProGenerator_ReponseCode1_tbox"
        Me.StudioProGenerator_ReponseCode1_tbox.Size = New System.Drawing.Size(47, 22)
        Me.StudioProGenerator_ReponseCode1_tbox.TabIndex = 45
        Me.StudioProGenerator_ReponseCode1_tbox.Text = "XXXX"
        Me.StudioProGenerator_ReponseCode1_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.StudioProGenerator_ReponseCode1_tbox.WordWrap = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(306, 152)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(13, 18)
        Me.Label15.TabIndex = 51
        Me.Label15.Text = "-"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(144, 150)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(13, 18)
        Me.Label16.TabIndex = 49
        Me.Label16.Text = "-"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(111, 189)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(122, 16)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "Authorization Code:"
        '
        'Generator_Close_btn
        '
        Me.Generator_Close_btn.BackgroundImage = Global.ZenleRia.My.Resources.Resources.topbuttons5
        Me.Generator_Close_btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Generator_Close_btn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Generator_Close_btn.Location = New System.Drawing.Point(275, 220)
        Me.Generator_Close_btn.Name = "Generator_Close_btn"
        Me.Generator_Close_btn.Size = New System.Drawing.Size(175, 31)
        Me.Generator_Close_btn.TabIndex = 43
        Me.Generator_Close_btn.Text = "Close"
        Me.Generator_Close_btn.UseVisualStyleBackColor = True
        '
        'Generator_AthorizationCodeBox_tbox
        '
        Me.Generator_AthorizationCodeBox_tbox.Location = New System.Drawing.Point(237, 186)
        Me.Generator_AthorizationCodeBox_tbox.Name = "Generator_AthorizationCodeBox_tbox"
        Me.Generator_AthorizationCodeBox_tbox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Generator_AthorizationCodeBox_tbox.Size = New System.Drawing.Size(245, 21)
        Me.Generator_AthorizationCodeBox_tbox.TabIndex = 29
        '
        'Generator_ChallengeCode3_tbox
        '
        Me.Generator_ChallengeCode3_tbox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Generator_ChallengeCode3_tbox.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Generator_ChallengeCode3_tbox.Location = New System.Drawing.Point(249, 38)
        Me.Generator_ChallengeCode3_tbox.Name = "Generator_ChallengeCode3_tbox"
        Me.Generator_ChallengeCode3_tbox.Size = New System.Drawing.Size(47, 22)
        Me.Generator_ChallengeCode3_tbox.TabIndex = 28
        Me.Generator_ChallengeCode3_tbox.Text = "XXXX"
        Me.Generator_ChallengeCode3_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Generator_SubmitAuthorizationCode_btn
        '
        Me.Generator_SubmitAuthorizationCode_btn.BackgroundImage = Global.ZenleRia.My.Resources.Resources.topbuttons5
        Me.Generator_SubmitAuthorizationCode_btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Generator_SubmitAuthorizationCode_btn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Generator_SubmitAuthorizationCode_btn.Location = New System.Drawing.Point(83, 220)
        Me.Generator_SubmitAuthorizationCode_btn.Name = "Generator_SubmitAuthorizationCode_btn"
        Me.Generator_SubmitAuthorizationCode_btn.Size = New System.Drawing.Size(186, 31)
        Me.Generator_SubmitAuthorizationCode_btn.TabIndex = 30
        Me.Generator_SubmitAuthorizationCode_btn.Text = "Submit Authorization Code"
        Me.Generator_SubmitAuthorizationCode_btn.UseVisualStyleBackColor = True
        '
        'Response_Registration_Paste_btn
        '
        Me.Response_Registration_Paste_btn.BackgroundImage = CType(resources.GetObject("Response_Registration_Paste_btn.BackgroundImage"), System.Drawing.Image)
        Me.Response_Registration_Paste_btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Response_Registration_Paste_btn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Response_Registration_Paste_btn.Location = New System.Drawing.Point(381, 35)
        Me.Response_Registration_Paste_btn.Name = "Response_Registration_Paste_btn"
        Me.Response_Registration_Paste_btn.Size = New System.Drawing.Size(75, 25)
        Me.Response_Registration_Paste_btn.TabIndex = 42
        Me.Response_Registration_Paste_btn.Tag = "Paste Challenge Code to Clipboard"
        Me.Response_Registration_Paste_btn.Text = "Paste"
        Me.Response_Registration_Paste_btn.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(226, 37)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(13, 18)
        Me.Label7.TabIndex = 31
        Me.Label7.Text = "-"
        '
        'ResponseRegistration_label
        '
        Me.ResponseRegistration_label.AutoSize = True
        Me.ResponseRegistration_label.BackColor = System.Drawing.Color.Transparent
        Me.ResponseRegistration_label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResponseRegistration_label.Location = New System.Drawing.Point(156, 14)
        Me.ResponseRegistration_label.Name = "ResponseRegistration_label"
        Me.ResponseRegistration_label.Size = New System.Drawing.Size(176, 16)
        Me.ResponseRegistration_label.TabIndex = 25
        Me.ResponseRegistration_label.Text = "Registration Challenge Code:"
        '
        'Generator_ChallengeCode1_tbox
        '
        Me.Generator_ChallengeCode1_tbox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Generator_ChallengeCode1_tbox.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Generator_ChallengeCode1_tbox.Location = New System.Drawing.Point(89, 38)
        Me.Generator_ChallengeCode1_tbox.Name = "Generator_ChallengeCode1_tbox"
        Me.Generator_ChallengeCode1_tbox.Size = New System.Drawing.Size(47, 22)
        Me.Generator_ChallengeCode1_tbox.TabIndex = 26
        Me.Generator_ChallengeCode1_tbox.Text = "XXXX"
        Me.Generator_ChallengeCode1_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(307, 38)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(13, 18)
        Me.Label9.TabIndex = 32
        Me.Label9.Text = "-"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(225, 94)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(13, 18)
        Me.Label14.TabIndex = 39
        Me.Label14.Text = "-"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(79, 68)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(379, 16)
        Me.Label10.TabIndex = 37
        Me.Label10.Text = "Registration Response Code: ZenleRia Studio Express Edition:"
        '
        'Generator_ChallengeCode2_tbox
        '
        Me.Generator_ChallengeCode2_tbox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Generator_ChallengeCode2_tbox.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Generator_ChallengeCode2_tbox.Location = New System.Drawing.Point(169, 38)
        Me.Generator_ChallengeCode2_tbox.Name = "Generator_ChallengeCode2_tbox"
        Me.Generator_ChallengeCode2_tbox.Size = New System.Drawing.Size(47, 22)
        Me.Generator_ChallengeCode2_tbox.TabIndex = 27
        Me.Generator_ChallengeCode2_tbox.Text = "XXXX"
        Me.Generator_ChallengeCode2_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Generator_CopyCode_btn
        '
        Me.Generator_CopyCode_btn.BackgroundImage = CType(resources.GetObject("Generator_CopyCode_btn.BackgroundImage"), System.Drawing.Image)
        Me.Generator_CopyCode_btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Generator_CopyCode_btn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Generator_CopyCode_btn.Location = New System.Drawing.Point(380, 91)
        Me.Generator_CopyCode_btn.Name = "Generator_CopyCode_btn"
        Me.Generator_CopyCode_btn.Size = New System.Drawing.Size(75, 25)
        Me.Generator_CopyCode_btn.TabIndex = 41
        Me.Generator_CopyCode_btn.Tag = "Copy Response Code to Clipboard"
        Me.Generator_CopyCode_btn.Text = "Copy"
        Me.Generator_CopyCode_btn.UseVisualStyleBackColor = True
        '
        'Generator_ReponseCode2_tbox
        '
        Me.Generator_ReponseCode2_tbox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Generator_ReponseCode2_tbox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Generator_ReponseCode2_tbox.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Generator_ReponseCode2_tbox.Location = New System.Drawing.Point(168, 94)
        Me.Generator_ReponseCode2_tbox.Name = "Generator_ReponseCode2_tbox"
        Me.Generator_ReponseCode2_tbox.Size = New System.Drawing.Size(47, 22)
        Me.Generator_ReponseCode2_tbox.TabIndex = 34
        Me.Generator_ReponseCode2_tbox.Text = "XXXX"
        Me.Generator_ReponseCode2_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Generator_ReponseCode2_tbox.WordWrap = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(145, 36)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(13, 18)
        Me.Label11.TabIndex = 30
        Me.Label11.Text = "-"
        '
        'Generator_ReponseCode3_tbox
        '
        Me.Generator_ReponseCode3_tbox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Generator_ReponseCode3_tbox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Generator_ReponseCode3_tbox.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Generator_ReponseCode3_tbox.Location = New System.Drawing.Point(248, 94)
        Me.Generator_ReponseCode3_tbox.Name = "Generator_ReponseCode3_tbox"
        Me.Generator_ReponseCode3_tbox.Size = New System.Drawing.Size(47, 22)
        Me.Generator_ReponseCode3_tbox.TabIndex = 35
        Me.Generator_ReponseCode3_tbox.Text = "XXXX"
        Me.Generator_ReponseCode3_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Generator_ReponseCode3_tbox.WordWrap = False
        '
        'Generator_ReponseCode4_tbox
        '
        Me.Generator_ReponseCode4_tbox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Generator_ReponseCode4_tbox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Generator_ReponseCode4_tbox.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Generator_ReponseCode4_tbox.Location = New System.Drawing.Point(328, 94)
        Me.Generator_ReponseCode4_tbox.Name = "Generator_ReponseCode4_tbox"
        Me.Generator_ReponseCode4_tbox.Size = New System.Drawing.Size(47, 22)
        Me.Generator_ReponseCode4_tbox.TabIndex = 36
        Me.Generator_ReponseCode4_tbox.Text = "XXXX"
        Me.Generator_ReponseCode4_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Generator_ReponseCode4_tbox.WordWrap = False
        '
        'Generator_ChallengeCode4_tbox
        '
        Me.Generator_ChallengeCode4_tbox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Generator_ChallengeCode4_tbox.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Generator_ChallengeCode4_tbox.Location = New System.Drawing.Point(329, 38)
        Me.Generator_ChallengeCode4_tbox.Name = "Generator_ChallengeCode4_tbox"
        Me.Generator_ChallengeCode4_tbox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Generator_ChallengeCode4_tbox.Size = New System.Drawing.Size(47, 22)
        Me.Generator_ChallengeCode4_tbox.TabIndex = 29
        Me.Generator_ChallengeCode4_tbox.Text = "XXXX"
        Me.Generator_ChallengeCode4_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Generator_ReponseCode1_tbox
        '
        Me.Generator_ReponseCode1_tbox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Generator_ReponseCode1_tbox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Generator_ReponseCode1_tbox.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Generator_ReponseCode1_tbox.Location = New System.Drawing.Point(88, 94)
        Me.Generator_ReponseCode1_tbox.Name = "Generator_ReponseCode1_tbox"
        Me.Generator_ReponseCode1_tbox.Size = New System.Drawing.Size(47, 22)
        Me.Generator_ReponseCode1_tbox.TabIndex = 33
        Me.Generator_ReponseCode1_tbox.Text = "XXXX"
        Me.Generator_ReponseCode1_tbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Generator_ReponseCode1_tbox.WordWrap = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(306, 95)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(13, 18)
        Me.Label13.TabIndex = 40
        Me.Label13.Text = "-"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(144, 93)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(13, 18)
        Me.Label12.TabIndex = 38
        Me.Label12.Text = "-"
        '
        'Registration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Global.ZenleRia.My.Resources.Resources.gradient2
        Me.ClientSize = New System.Drawing.Size(550, 289)
        Me.ControlBox = False
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Registration"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ZenleRia Studio Registration"
        Me.TopMost = True
        Me.TabControl1.ResumeLayout(False)
        Me.RegistrationTab.ResumeLayout(False)
        Me.RegistrationTab.PerformLayout()
        Me.ResponseGeneratorTab.ResumeLayout(False)
        Me.ResponseGeneratorTab.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Registration_label As System.Windows.Forms.Label
    Friend WithEvents ChallengeCode1_tbox As System.Windows.Forms.TextBox
    Friend WithEvents ChallengeCode2_tbox As System.Windows.Forms.TextBox
    Friend WithEvents ChallengeBoxBreakers_txt As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ReponseCode4_tbox As System.Windows.Forms.TextBox
    Friend WithEvents ReponseCode3_tbox As System.Windows.Forms.TextBox
    Friend WithEvents ReponseCode2_tbox As System.Windows.Forms.TextBox
    Friend WithEvents ReponseCode1_tbox As System.Windows.Forms.TextBox
    Friend WithEvents RegistrationResponseLabel As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents RegistrationStatus_label As System.Windows.Forms.Label
    Friend WithEvents SubmitRegistration_btn As System.Windows.Forms.Button
    Friend WithEvents AthorizationFormClose_btn As System.Windows.Forms.Button
    Friend WithEvents CoptRegistrationCode_btn As System.Windows.Forms.Button
    Friend WithEvents PasteResponse_btn As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents RegistrationTab As System.Windows.Forms.TabPage
    Friend WithEvents ResponseGeneratorTab As System.Windows.Forms.TabPage
    Friend WithEvents Response_Registration_Paste_btn As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ResponseRegistration_label As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Generator_CopyCode_btn As System.Windows.Forms.Button
    Friend WithEvents Generator_ReponseCode2_tbox As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Generator_ReponseCode3_tbox As System.Windows.Forms.TextBox
    Friend WithEvents Generator_ReponseCode4_tbox As System.Windows.Forms.TextBox
    Friend WithEvents Generator_ReponseCode1_tbox As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Generator_Close_btn As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Generator_AthorizationCodeBox_tbox As System.Windows.Forms.TextBox
    Friend WithEvents Generator_SubmitAuthorizationCode_btn As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents StudioProGenerator_CopyCode_btn As System.Windows.Forms.Button
    Friend WithEvents StudioProGenerator_ReponseCode2_tbox As System.Windows.Forms.TextBox
    Friend WithEvents StudioProGenerator_ReponseCode3_tbox As System.Windows.Forms.TextBox
    Friend WithEvents StudioProGenerator_ReponseCode4_tbox As System.Windows.Forms.TextBox
    Friend WithEvents StudioProGenerator_ReponseCode1_tbox As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents RegistrationWebpage_btn As System.Windows.Forms.Button
    Friend WithEvents HardwareStatus_tbox As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents HardwareStatusCopy_btn As System.Windows.Forms.Button
    Friend WithEvents ChallengeCode3_tbox As System.Windows.Forms.TextBox
    Friend WithEvents ChallengeCode4_tbox As System.Windows.Forms.TextBox
    Friend WithEvents Generator_ChallengeCode3_tbox As System.Windows.Forms.TextBox
    Friend WithEvents Generator_ChallengeCode1_tbox As System.Windows.Forms.TextBox
    Friend WithEvents Generator_ChallengeCode2_tbox As System.Windows.Forms.TextBox
    Friend WithEvents Generator_ChallengeCode4_tbox As System.Windows.Forms.TextBox
End Class
