Partial Class Mainscreen
    Inherits System.Windows.Forms.Form

    Friend WithEvents Devices_btn As System.Windows.Forms.Button
    Friend WithEvents Panel_Preview As System.Windows.Forms.Panel
    Public WithEvents RunCodeStatus_txt As System.Windows.Forms.Label
    Friend WithEvents Expandout_btn As System.Windows.Forms.Button
    Friend WithEvents Contractin_btn As System.Windows.Forms.Button
    Friend WithEvents CaptionStatusTImer As System.Windows.Forms.Timer
    Friend WithEvents ImageBrowser_FileSystemWatcher1 As System.IO.FileSystemWatcher
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents StatusCode_tb As System.Windows.Forms.Label
    Public WithEvents ConnectStatus As System.Windows.Forms.Label
    Friend WithEvents ChatTab As System.Windows.Forms.TabPage
    Friend WithEvents CopyClipboard_btn As System.Windows.Forms.Button
    Friend WithEvents ChatRefresh_btn As System.Windows.Forms.Button
    Friend WithEvents ChatSendImage_btn As System.Windows.Forms.Button
    Friend WithEvents ChatBrowser As System.Windows.Forms.WebBrowser
    Public WithEvents ChatinBrowser_btn As System.Windows.Forms.Button
    Friend WithEvents ChatBrowserPic As System.Windows.Forms.PictureBox
    Friend WithEvents ImageBrowserTab As System.Windows.Forms.TabPage
    Public WithEvents ImageBrowser_ShowPPTFolder_btn As System.Windows.Forms.Button
    Public WithEvents ImageBrowser_Drive1 As Microsoft.VisualBasic.Compatibility.VB6.DriveListBox
    Public WithEvents ImageBrowser_SendFile_btn As System.Windows.Forms.Button
    Public WithEvents ImageBrowser_File1 As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
    Public WithEvents BrowsePic As System.Windows.Forms.PictureBox
    Public WithEvents ImageBrowser_Dir1 As Microsoft.VisualBasic.Compatibility.VB6.DirListBox
    Friend WithEvents PowerPointViewerTab As System.Windows.Forms.TabPage
    Public WithEvents PowerPoint_Dir1 As Microsoft.VisualBasic.Compatibility.VB6.DirListBox
    Public WithEvents PowerPoint_File1 As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
    Public WithEvents PowerPoint_LastSlide_btn As System.Windows.Forms.Button
    Public WithEvents PowerPoint_PrevSlide_btn As System.Windows.Forms.Button
    Friend WithEvents Powerpoint_OpenPresentation_btn As System.Windows.Forms.Button
    Public WithEvents PowerPoint_NextSlide_btn As System.Windows.Forms.Button
    Friend WithEvents PowerPoint_ExportPresentation_btn As System.Windows.Forms.Button
    Public WithEvents PowerPoint_SendSlide_btn As System.Windows.Forms.Button
    Public WithEvents PowerPointFirstSlide_btn As System.Windows.Forms.Button
    Friend WithEvents PowerPoint_LocatePres_btn As System.Windows.Forms.Button
    Public WithEvents frmSS As System.Windows.Forms.GroupBox
    Friend WithEvents WebBrowserTab As System.Windows.Forms.TabPage
    Public WithEvents Status_txt As System.Windows.Forms.Label
    Friend WithEvents WebBrowserCopy As System.Windows.Forms.Button
    Friend WithEvents Browser_refresh_btn As System.Windows.Forms.Button
    Friend WithEvents Browser_Export_btn As System.Windows.Forms.Button
End Class
