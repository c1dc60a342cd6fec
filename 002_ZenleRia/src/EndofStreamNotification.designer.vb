<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EndofStreamNotification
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EndofStreamNotification))
        Me.Message = New System.Windows.Forms.Label
        Me.Picture1 = New System.Windows.Forms.PictureBox
        Me.MessageOK = New System.Windows.Forms.Button
        Me.KeepLocalCopy_txt = New System.Windows.Forms.Label
        Me.UploadtoServer_txt = New System.Windows.Forms.Label
        Me.KeepYesRadio = New System.Windows.Forms.RadioButton
        Me.KeepNoRadio = New System.Windows.Forms.RadioButton
        Me.UploadYesRadio = New System.Windows.Forms.RadioButton
        Me.UploadNoRadio = New System.Windows.Forms.RadioButton
        Me.KeepGRP = New System.Windows.Forms.GroupBox
        Me.UploadGRP = New System.Windows.Forms.GroupBox
        Me.PublishPodcast_label = New System.Windows.Forms.Label
        Me.PodcastGroup = New System.Windows.Forms.GroupBox
        Me.CreatePodcastRadioYes = New System.Windows.Forms.RadioButton
        Me.CreatePodcastRadioNo = New System.Windows.Forms.RadioButton
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KeepGRP.SuspendLayout()
        Me.UploadGRP.SuspendLayout()
        Me.PodcastGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'Message
        '
        Me.Message.BackColor = System.Drawing.Color.Transparent
        Me.Message.Cursor = System.Windows.Forms.Cursors.Default
        Me.Message.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Message.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Message.Location = New System.Drawing.Point(72, 9)
        Me.Message.Name = "Message"
        Me.Message.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Message.Size = New System.Drawing.Size(464, 57)
        Me.Message.TabIndex = 1
        Me.Message.Text = "Message Goes Here"
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Picture1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Image = CType(resources.GetObject("Picture1.Image"), System.Drawing.Image)
        Me.Picture1.Location = New System.Drawing.Point(10, 8)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(54, 47)
        Me.Picture1.TabIndex = 2
        Me.Picture1.TabStop = False
        '
        'MessageOK
        '
        Me.MessageOK.BackgroundImage = Global.ZenleRia.My.Resources.Resources.buttonback5
        Me.MessageOK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MessageOK.Location = New System.Drawing.Point(397, 76)
        Me.MessageOK.Name = "MessageOK"
        Me.MessageOK.Size = New System.Drawing.Size(99, 31)
        Me.MessageOK.TabIndex = 3
        Me.MessageOK.Text = "OK"
        Me.MessageOK.UseVisualStyleBackColor = True
        '
        'KeepLocalCopy_txt
        '
        Me.KeepLocalCopy_txt.BackColor = System.Drawing.Color.Transparent
        Me.KeepLocalCopy_txt.Cursor = System.Windows.Forms.Cursors.Default
        Me.KeepLocalCopy_txt.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeepLocalCopy_txt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.KeepLocalCopy_txt.Location = New System.Drawing.Point(59, 83)
        Me.KeepLocalCopy_txt.Name = "KeepLocalCopy_txt"
        Me.KeepLocalCopy_txt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KeepLocalCopy_txt.Size = New System.Drawing.Size(169, 20)
        Me.KeepLocalCopy_txt.TabIndex = 4
        Me.KeepLocalCopy_txt.Text = "Save Session (Local)"
        Me.KeepLocalCopy_txt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UploadtoServer_txt
        '
        Me.UploadtoServer_txt.BackColor = System.Drawing.Color.Transparent
        Me.UploadtoServer_txt.Cursor = System.Windows.Forms.Cursors.Default
        Me.UploadtoServer_txt.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UploadtoServer_txt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UploadtoServer_txt.Location = New System.Drawing.Point(30, 122)
        Me.UploadtoServer_txt.Name = "UploadtoServer_txt"
        Me.UploadtoServer_txt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UploadtoServer_txt.Size = New System.Drawing.Size(198, 21)
        Me.UploadtoServer_txt.TabIndex = 5
        Me.UploadtoServer_txt.Text = "Publish Session (Server)"
        Me.UploadtoServer_txt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'KeepYesRadio
        '
        Me.KeepYesRadio.AutoSize = True
        Me.KeepYesRadio.BackColor = System.Drawing.Color.Transparent
        Me.KeepYesRadio.Checked = True
        Me.KeepYesRadio.Location = New System.Drawing.Point(17, 13)
        Me.KeepYesRadio.Name = "KeepYesRadio"
        Me.KeepYesRadio.Size = New System.Drawing.Size(47, 20)
        Me.KeepYesRadio.TabIndex = 6
        Me.KeepYesRadio.TabStop = True
        Me.KeepYesRadio.Text = "Yes"
        Me.KeepYesRadio.UseVisualStyleBackColor = False
        '
        'KeepNoRadio
        '
        Me.KeepNoRadio.AutoSize = True
        Me.KeepNoRadio.BackColor = System.Drawing.Color.Transparent
        Me.KeepNoRadio.Location = New System.Drawing.Point(70, 13)
        Me.KeepNoRadio.Name = "KeepNoRadio"
        Me.KeepNoRadio.Size = New System.Drawing.Size(43, 20)
        Me.KeepNoRadio.TabIndex = 7
        Me.KeepNoRadio.Text = "No"
        Me.KeepNoRadio.UseVisualStyleBackColor = False
        '
        'UploadYesRadio
        '
        Me.UploadYesRadio.AutoSize = True
        Me.UploadYesRadio.BackColor = System.Drawing.Color.Transparent
        Me.UploadYesRadio.Checked = True
        Me.UploadYesRadio.Location = New System.Drawing.Point(17, 13)
        Me.UploadYesRadio.Name = "UploadYesRadio"
        Me.UploadYesRadio.Size = New System.Drawing.Size(47, 20)
        Me.UploadYesRadio.TabIndex = 8
        Me.UploadYesRadio.TabStop = True
        Me.UploadYesRadio.Text = "Yes"
        Me.UploadYesRadio.UseVisualStyleBackColor = False
        '
        'UploadNoRadio
        '
        Me.UploadNoRadio.AutoSize = True
        Me.UploadNoRadio.BackColor = System.Drawing.Color.Transparent
        Me.UploadNoRadio.Location = New System.Drawing.Point(70, 13)
        Me.UploadNoRadio.Name = "UploadNoRadio"
        Me.UploadNoRadio.Size = New System.Drawing.Size(43, 20)
        Me.UploadNoRadio.TabIndex = 9
        Me.UploadNoRadio.Text = "No"
        Me.UploadNoRadio.UseVisualStyleBackColor = False
        '
        'KeepGRP
        '
        Me.KeepGRP.BackColor = System.Drawing.Color.Transparent
        Me.KeepGRP.Controls.Add(Me.KeepYesRadio)
        Me.KeepGRP.Controls.Add(Me.KeepNoRadio)
        Me.KeepGRP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.KeepGRP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeepGRP.Location = New System.Drawing.Point(231, 68)
        Me.KeepGRP.Name = "KeepGRP"
        Me.KeepGRP.Size = New System.Drawing.Size(132, 39)
        Me.KeepGRP.TabIndex = 10
        Me.KeepGRP.TabStop = False
        '
        'UploadGRP
        '
        Me.UploadGRP.BackColor = System.Drawing.Color.Transparent
        Me.UploadGRP.Controls.Add(Me.UploadYesRadio)
        Me.UploadGRP.Controls.Add(Me.UploadNoRadio)
        Me.UploadGRP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UploadGRP.Location = New System.Drawing.Point(231, 110)
        Me.UploadGRP.Name = "UploadGRP"
        Me.UploadGRP.Size = New System.Drawing.Size(132, 39)
        Me.UploadGRP.TabIndex = 11
        Me.UploadGRP.TabStop = False
        '
        'PublishPodcast_label
        '
        Me.PublishPodcast_label.BackColor = System.Drawing.Color.Transparent
        Me.PublishPodcast_label.Cursor = System.Windows.Forms.Cursors.Default
        Me.PublishPodcast_label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PublishPodcast_label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PublishPodcast_label.Location = New System.Drawing.Point(63, 163)
        Me.PublishPodcast_label.Name = "PublishPodcast_label"
        Me.PublishPodcast_label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PublishPodcast_label.Size = New System.Drawing.Size(165, 21)
        Me.PublishPodcast_label.TabIndex = 12
        Me.PublishPodcast_label.Text = "Publish Podcast (Server)"
        Me.PublishPodcast_label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PodcastGroup
        '
        Me.PodcastGroup.BackColor = System.Drawing.Color.Transparent
        Me.PodcastGroup.Controls.Add(Me.CreatePodcastRadioYes)
        Me.PodcastGroup.Controls.Add(Me.CreatePodcastRadioNo)
        Me.PodcastGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PodcastGroup.Location = New System.Drawing.Point(231, 151)
        Me.PodcastGroup.Name = "PodcastGroup"
        Me.PodcastGroup.Size = New System.Drawing.Size(132, 39)
        Me.PodcastGroup.TabIndex = 12
        Me.PodcastGroup.TabStop = False
        '
        'CreatePodcastRadioYes
        '
        Me.CreatePodcastRadioYes.AutoSize = True
        Me.CreatePodcastRadioYes.BackColor = System.Drawing.Color.Transparent
        Me.CreatePodcastRadioYes.Location = New System.Drawing.Point(17, 13)
        Me.CreatePodcastRadioYes.Name = "CreatePodcastRadioYes"
        Me.CreatePodcastRadioYes.Size = New System.Drawing.Size(47, 20)
        Me.CreatePodcastRadioYes.TabIndex = 8
        Me.CreatePodcastRadioYes.Text = "Yes"
        Me.CreatePodcastRadioYes.UseVisualStyleBackColor = False
        '
        'CreatePodcastRadioNo
        '
        Me.CreatePodcastRadioNo.AutoSize = True
        Me.CreatePodcastRadioNo.BackColor = System.Drawing.Color.Transparent
        Me.CreatePodcastRadioNo.Checked = True
        Me.CreatePodcastRadioNo.Location = New System.Drawing.Point(70, 13)
        Me.CreatePodcastRadioNo.Name = "CreatePodcastRadioNo"
        Me.CreatePodcastRadioNo.Size = New System.Drawing.Size(43, 20)
        Me.CreatePodcastRadioNo.TabIndex = 9
        Me.CreatePodcastRadioNo.TabStop = True
        Me.CreatePodcastRadioNo.Text = "No"
        Me.CreatePodcastRadioNo.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'EndofStreamNotification
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(546, 234)
        Me.ControlBox = False
        Me.Controls.Add(Me.PodcastGroup)
        Me.Controls.Add(Me.PublishPodcast_label)
        Me.Controls.Add(Me.UploadGRP)
        Me.Controls.Add(Me.KeepGRP)
        Me.Controls.Add(Me.UploadtoServer_txt)
        Me.Controls.Add(Me.KeepLocalCopy_txt)
        Me.Controls.Add(Me.MessageOK)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.Message)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(552, 258)
        Me.MinimumSize = New System.Drawing.Size(552, 258)
        Me.Name = "EndofStreamNotification"
        Me.Text = "Session Recording is Complete"
        Me.TopMost = True
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KeepGRP.ResumeLayout(False)
        Me.KeepGRP.PerformLayout()
        Me.UploadGRP.ResumeLayout(False)
        Me.UploadGRP.PerformLayout()
        Me.PodcastGroup.ResumeLayout(False)
        Me.PodcastGroup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Message As System.Windows.Forms.Label
    Public WithEvents Picture1 As System.Windows.Forms.PictureBox
    Public WithEvents KeepLocalCopy_txt As System.Windows.Forms.Label
    Public WithEvents UploadtoServer_txt As System.Windows.Forms.Label
    Friend WithEvents KeepGRP As System.Windows.Forms.GroupBox
    Friend WithEvents UploadGRP As System.Windows.Forms.GroupBox
    Public WithEvents MessageOK As System.Windows.Forms.Button
    Public WithEvents KeepYesRadio As System.Windows.Forms.RadioButton
    Public WithEvents KeepNoRadio As System.Windows.Forms.RadioButton
    Public WithEvents UploadYesRadio As System.Windows.Forms.RadioButton
    Public WithEvents UploadNoRadio As System.Windows.Forms.RadioButton
    Public WithEvents PublishPodcast_label As System.Windows.Forms.Label
    Friend WithEvents PodcastGroup As System.Windows.Forms.GroupBox
    Public WithEvents CreatePodcastRadioYes As System.Windows.Forms.RadioButton
    Public WithEvents CreatePodcastRadioNo As System.Windows.Forms.RadioButton
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
