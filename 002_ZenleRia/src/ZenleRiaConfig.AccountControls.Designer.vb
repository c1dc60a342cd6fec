Partial Class ZenleRiaConfig
    Inherits System.Windows.Forms.Form

    Public WithEvents SMTPUsername_tbox As System.Windows.Forms.TextBox
    Public WithEvents SMTPPassword_tbox As System.Windows.Forms.TextBox
    Public WithEvents Check_SMTP_Button As System.Windows.Forms.Button
    Public WithEvents SilverlightSkin_Tbox As System.Windows.Forms.TextBox
    Public WithEvents XarchiverPassword_verify_tbox As System.Windows.Forms.TextBox
    Public WithEvents PublishPointPassword_verify_tbox As System.Windows.Forms.TextBox
    Public WithEvents FTPAccountPassword_verify_tbox As System.Windows.Forms.TextBox
    Public WithEvents SMTPPassword_verify_tbox As System.Windows.Forms.TextBox
    Public WithEvents CustomOverlayPath_btn As System.Windows.Forms.Button
    Public WithEvents FlashServerPrefix_tbox As System.Windows.Forms.TextBox
    Public WithEvents LiveSmoothStreamingServer_tbox As System.Windows.Forms.TextBox
    Public WithEvents Deinterlace_dropdownlist As System.Windows.Forms.ComboBox
    Public WithEvents EnabledSilverlightButtons_tbox As System.Windows.Forms.TextBox
    Public WithEvents lockstreamprefix_cbox As System.Windows.Forms.CheckBox
    Public WithEvents ActivateUserAccount_btn As System.Windows.Forms.Button
    Public WithEvents WebCaptionURL_tbox As System.Windows.Forms.TextBox
    Public WithEvents UseProgressPost_cbox As System.Windows.Forms.CheckBox
    Public WithEvents CopySettings_btn As System.Windows.Forms.Button
    Public WithEvents smtpport_tbox As System.Windows.Forms.TextBox
    Public WithEvents CustomVideoInputSecond_tbox As System.Windows.Forms.TextBox
    Public WithEvents AudioInputLine_tbox As System.Windows.Forms.TextBox
    Public WithEvents WebcastfromShareFolder_cbox As System.Windows.Forms.CheckBox
    Public WithEvents CustomVideoFormat_tbox As System.Windows.Forms.TextBox
End Class
