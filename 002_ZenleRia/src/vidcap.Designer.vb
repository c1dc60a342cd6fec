Partial Class vidcap
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(vidcap))
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TopLeftToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TopRightToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BottomLeftToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BottomRightToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StartRecording = New System.Windows.Forms.ToolStripMenuItem()
        Me.StopRecording = New System.Windows.Forms.ToolStripMenuItem()
        Me.Minimize = New System.Windows.Forms.ToolStripMenuItem()
        Me.Zoom75 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Zoom100 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Zoom150 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Zoom200 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.vidcapFrame = New System.Windows.Forms.PictureBox()
        Me.TopMost_timer = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.vidcapFrame, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ContextMenuStrip1.DropShadowEnabled = False
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TopLeftToolStripMenuItem, Me.TopRightToolStripMenuItem, Me.BottomLeftToolStripMenuItem, Me.BottomRightToolStripMenuItem, Me.StartRecording, Me.StopRecording, Me.Minimize, Me.Zoom75, Me.Zoom100, Me.Zoom150, Me.Zoom200})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.ShowImageMargin = False
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(131, 246)
        '
        'TopLeftToolStripMenuItem
        '
        Me.TopLeftToolStripMenuItem.Name = "TopLeftToolStripMenuItem"
        Me.TopLeftToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.TopLeftToolStripMenuItem.Text = "Top Left"
        '
        'TopRightToolStripMenuItem
        '
        Me.TopRightToolStripMenuItem.Name = "TopRightToolStripMenuItem"
        Me.TopRightToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.TopRightToolStripMenuItem.Text = "Top Right"
        '
        'BottomLeftToolStripMenuItem
        '
        Me.BottomLeftToolStripMenuItem.Name = "BottomLeftToolStripMenuItem"
        Me.BottomLeftToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.BottomLeftToolStripMenuItem.Text = "Bottom Left"
        '
        'BottomRightToolStripMenuItem
        '
        Me.BottomRightToolStripMenuItem.Name = "BottomRightToolStripMenuItem"
        Me.BottomRightToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.BottomRightToolStripMenuItem.Text = "Bottom Right"
        '
        'StartRecording
        '
        Me.StartRecording.Name = "StartRecording"
        Me.StartRecording.Size = New System.Drawing.Size(130, 22)
        Me.StartRecording.Text = "Start Recording"
        '
        'StopRecording
        '
        Me.StopRecording.Name = "StopRecording"
        Me.StopRecording.Size = New System.Drawing.Size(130, 22)
        Me.StopRecording.Text = "Stop Recording"
        '
        'Minimize
        '
        Me.Minimize.Name = "Minimize"
        Me.Minimize.Size = New System.Drawing.Size(130, 22)
        Me.Minimize.Text = "Minimize"
        '
        'Zoom75
        '
        Me.Zoom75.Name = "Zoom75"
        Me.Zoom75.Size = New System.Drawing.Size(130, 22)
        Me.Zoom75.Text = "Zoom 75%"
        '
        'Zoom100
        '
        Me.Zoom100.Name = "Zoom100"
        Me.Zoom100.Size = New System.Drawing.Size(130, 22)
        Me.Zoom100.Text = "Zoom 100%"
        '
        'Zoom150
        '
        Me.Zoom150.Name = "Zoom150"
        Me.Zoom150.Size = New System.Drawing.Size(130, 22)
        Me.Zoom150.Text = "Zoom 150%"
        '
        'Zoom200
        '
        Me.Zoom200.Name = "Zoom200"
        Me.Zoom200.Size = New System.Drawing.Size(130, 22)
        Me.Zoom200.Text = "Zoom 200%"
        '
        'vidcapFrame
        '
        Me.vidcapFrame.BackColor = System.Drawing.Color.SteelBlue
        Me.vidcapFrame.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.vidcapFrame.Location = New System.Drawing.Point(0, 0)
        Me.vidcapFrame.Name = "vidcapFrame"
        Me.vidcapFrame.Size = New System.Drawing.Size(312, 240)
        Me.vidcapFrame.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.vidcapFrame.TabIndex = 72
        Me.vidcapFrame.TabStop = False
        '
        'TopMost_timer
        '
        Me.TopMost_timer.Interval = 1000
        '
        'vidcap
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.BackColor = System.Drawing.Color.Silver
        Me.BackgroundImage = My.Resources.Resources.gradientsimple11
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(312, 238)
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ControlBox = False
        Me.Controls.Add(Me.vidcapFrame)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximumSize = New System.Drawing.Size(640, 480)
        Me.Name = "vidcap"
        Me.ShowInTaskbar = False
        Me.Text = " "
        Me.TopMost = True
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.vidcapFrame, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TopLeftToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TopRightToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BottomLeftToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BottomRightToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents vidcapFrame As System.Windows.Forms.PictureBox
    Friend WithEvents StartRecording As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StopRecording As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Minimize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Zoom100 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Zoom75 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Zoom150 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Zoom200 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TopMost_timer As System.Windows.Forms.Timer
End Class
