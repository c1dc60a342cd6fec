<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class CustomMessageYesNo
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    Public WithEvents MessageNo As System.Windows.Forms.Button
    Public WithEvents MessageYes As System.Windows.Forms.Button
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents Message As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CustomMessageYesNo))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MessageNo = New System.Windows.Forms.Button()
        Me.MessageYes = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Message = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'MessageNo
        '
        Me.MessageNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MessageNo.BackgroundImage = CType(resources.GetObject("MessageNo.BackgroundImage"), System.Drawing.Image)
        Me.MessageNo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MessageNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.MessageNo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MessageNo.Location = New System.Drawing.Point(471, 42)
        Me.MessageNo.Name = "MessageNo"
        Me.MessageNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MessageNo.Size = New System.Drawing.Size(90, 32)
        Me.MessageNo.TabIndex = 3
        Me.MessageNo.Text = "No"
        Me.MessageNo.UseVisualStyleBackColor = True
        '
        'MessageYes
        '
        Me.MessageYes.BackColor = System.Drawing.Color.Gray
        Me.MessageYes.BackgroundImage = CType(resources.GetObject("MessageYes.BackgroundImage"), System.Drawing.Image)
        Me.MessageYes.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MessageYes.Cursor = System.Windows.Forms.Cursors.Default
        Me.MessageYes.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageYes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MessageYes.Location = New System.Drawing.Point(471, 8)
        Me.MessageYes.Name = "MessageYes"
        Me.MessageYes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MessageYes.Size = New System.Drawing.Size(90, 32)
        Me.MessageYes.TabIndex = 2
        Me.MessageYes.Text = "Yes"
        Me.MessageYes.UseVisualStyleBackColor = False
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
        Me.Message.Size = New System.Drawing.Size(385, 55)
        Me.Message.TabIndex = 0
        Me.Message.Text = "Message Goes Here"
        '
        'CustomMessageYesNo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(570, 82)
        Me.ControlBox = False
        Me.Controls.Add(Me.MessageNo)
        Me.Controls.Add(Me.MessageYes)
        Me.Controls.Add(Me.Message)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(184, 247)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CustomMessageYesNo"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ZenleRia Notification"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
End Class
