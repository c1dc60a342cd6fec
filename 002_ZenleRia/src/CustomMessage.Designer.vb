<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustomMessage
#Region "Windows Form Designer generated code "
     
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents MessageCancel As System.Windows.Forms.Button
	Public WithEvents MessageOK As System.Windows.Forms.Button
	Public WithEvents Timer1 As System.Windows.Forms.Timer
	Public WithEvents Message As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CustomMessage))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.MessageCancel = New System.Windows.Forms.Button
        Me.MessageOK = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(components)
        Me.Message = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'MessageCancel
        '
        Me.MessageCancel.BackColor = System.Drawing.Color.DarkGray
        Me.MessageCancel.BackgroundImage = My.Resources.Resources.buttonback5
        Me.MessageCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MessageCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.MessageCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MessageCancel.Location = New System.Drawing.Point(470, 43)
        Me.MessageCancel.Name = "MessageCancel"
        Me.MessageCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MessageCancel.Size = New System.Drawing.Size(90, 32)
        Me.MessageCancel.TabIndex = 3
        Me.MessageCancel.Text = "Cancel"
        Me.MessageCancel.UseVisualStyleBackColor = False
        '
        'MessageOK
        '
        Me.MessageOK.BackColor = System.Drawing.Color.DarkGray
        Me.MessageOK.BackgroundImage = My.Resources.Resources.buttonback5
        Me.MessageOK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MessageOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.MessageOK.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageOK.ForeColor = System.Drawing.Color.Black
        Me.MessageOK.Location = New System.Drawing.Point(470, 8)
        Me.MessageOK.Name = "MessageOK"
        Me.MessageOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MessageOK.Size = New System.Drawing.Size(90, 32)
        Me.MessageOK.TabIndex = 2
        Me.MessageOK.Text = "OK"
        Me.MessageOK.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'Message
        '
        Me.Message.BackColor = System.Drawing.Color.Transparent
        Me.Message.Cursor = System.Windows.Forms.Cursors.Default
        Me.Message.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Message.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Message.Location = New System.Drawing.Point(71, 15)
        Me.Message.Name = "Message"
        Me.Message.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Message.Size = New System.Drawing.Size(386, 52)
        Me.Message.TabIndex = 0
        Me.Message.Text = "Message Goes Here"
        '
        'CustomMessage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(569, 82)
        Me.ControlBox = False
        Me.Controls.Add(Me.MessageCancel)
        Me.Controls.Add(Me.MessageOK)
        Me.Controls.Add(Me.Message)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(184, 250)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CustomMessage"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ZenleRia Notification"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
