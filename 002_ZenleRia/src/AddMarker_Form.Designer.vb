<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddMarker_Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AddMarker_Form))
        Me.MarkerOK = New System.Windows.Forms.Button
        Me.MarkerCancel = New System.Windows.Forms.Button
        Me.MarkerText = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'MarkerOK
        '
        Me.MarkerOK.Location = New System.Drawing.Point(370, 12)
        Me.MarkerOK.Name = "MarkerOK"
        Me.MarkerOK.Size = New System.Drawing.Size(89, 29)
        Me.MarkerOK.TabIndex = 1
        Me.MarkerOK.Text = "Add Marker"
        Me.MarkerOK.UseVisualStyleBackColor = True
        '
        'MarkerCancel
        '
        Me.MarkerCancel.Location = New System.Drawing.Point(370, 41)
        Me.MarkerCancel.Name = "MarkerCancel"
        Me.MarkerCancel.Size = New System.Drawing.Size(89, 29)
        Me.MarkerCancel.TabIndex = 2
        Me.MarkerCancel.Text = "Cancel Marker"
        Me.MarkerCancel.UseVisualStyleBackColor = True
        '
        'MarkerText
        '
        Me.MarkerText.AcceptsTab = True
        Me.MarkerText.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.MarkerText.HideSelection = False
        Me.MarkerText.Location = New System.Drawing.Point(35, 23)
        Me.MarkerText.Name = "MarkerText"
        Me.MarkerText.Size = New System.Drawing.Size(310, 20)
        Me.MarkerText.TabIndex = 0
        '
        'AddMarker_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(473, 79)
        Me.ControlBox = False
        Me.Controls.Add(Me.MarkerText)
        Me.Controls.Add(Me.MarkerCancel)
        Me.Controls.Add(Me.MarkerOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "AddMarker_Form"
        Me.Text = "ZenleRia - Add Marker"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MarkerOK As System.Windows.Forms.Button
    Friend WithEvents MarkerCancel As System.Windows.Forms.Button
    Friend WithEvents MarkerText As System.Windows.Forms.TextBox
End Class
