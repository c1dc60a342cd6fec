Partial Class Mainscreen
    Inherits System.Windows.Forms.Form

    Friend WithEvents WhiteBoard_FileOpenDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents whiteboard_SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents WhiteBoard_PenWidth_slider As gTrackBar.gTrackBar
    Friend WithEvents whiteboard As System.Windows.Forms.PictureBox
    Friend WithEvents Whiteboard_Box_btn As System.Windows.Forms.Button
    Friend WithEvents WhiteBoard_line_btn As System.Windows.Forms.Button
    Friend WithEvents Whiteboard_circle_button As System.Windows.Forms.Button
    Friend WithEvents Whiteboard_y_coord_label As System.Windows.Forms.Label
    Friend WithEvents Whiteboard_x_coord_label As System.Windows.Forms.Label
    Friend WithEvents whiteboard_red_btn As System.Windows.Forms.Button
    Friend WithEvents whiteboard_black_btn As System.Windows.Forms.Button
    Friend WithEvents whiteboard_green_btn As System.Windows.Forms.Button
    Friend WithEvents whiteboard_blue_btn As System.Windows.Forms.Button
    Friend WithEvents WhiteBoardTextEntryBox_tbox As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents WhiteBoardTextFollow_label As System.Windows.Forms.Label
    Friend WithEvents whiteboard_white_btn As System.Windows.Forms.Button
    Public WithEvents ActivateExternalDevice_btn As System.Windows.Forms.Button
    Friend WithEvents PowerPoint_copy_btn As System.Windows.Forms.Button
    Friend WithEvents ExternalImageClipboardCopy_btn As System.Windows.Forms.Button
    Friend WithEvents FlashPlay_btn As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents CaptionBrowserContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CaptureToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CaptionBrowserRefresh_btn As System.Windows.Forms.Button
    Friend WithEvents CaptionBrowserURLBox_label As System.Windows.Forms.Label
    Public WithEvents CaptionBrowserURLBox_tbox As System.Windows.Forms.TextBox
    Friend WithEvents CaptionSplitView_btn As System.Windows.Forms.Button
    Friend WithEvents WebCaption_btn As System.Windows.Forms.Button
    Friend WithEvents CaptionWebBrowser As System.Windows.Forms.WebBrowser
    Friend WithEvents CaptionFont_larger_btn As System.Windows.Forms.Button
    Friend WithEvents CaptionFont_Smaller_btn As System.Windows.Forms.Button
    Friend WithEvents WebBrowserZoomIn_btn As System.Windows.Forms.Button
    Friend WithEvents WebBrowser_zoomout_btn As System.Windows.Forms.Button
    Friend WithEvents CaptionDivider_panel As System.Windows.Forms.Panel
    Friend WithEvents CameraAsAudioSource_Yes_Cbox As System.Windows.Forms.RadioButton
    Friend WithEvents CameraAsAudioSource_No_Cbox As System.Windows.Forms.RadioButton
    Friend WithEvents Whiteboard_fontsize_dropdown As System.Windows.Forms.ComboBox
    Friend WithEvents VuMeter1 As VU_MeterLibrary.VuMeter
    Friend WithEvents videoinput1_btn As System.Windows.Forms.Button
    Friend WithEvents videoinput2_btn As System.Windows.Forms.Button
    Friend WithEvents PreviewContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PreviewStrip_home As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewInPlayerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewInBrowserToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewInFlashToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenInFileManagerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
