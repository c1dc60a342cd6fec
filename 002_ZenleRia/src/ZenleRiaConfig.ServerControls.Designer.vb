Partial Class ZenleRiaConfig
    Inherits System.Windows.Forms.Form

    Public WithEvents CustomVideoInput As System.Windows.Forms.TextBox
    Public WithEvents StreamingPrefix As System.Windows.Forms.TextBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Statuscode_tb As System.Windows.Forms.Label
    Public WithEvents Button1 As System.Windows.Forms.Button
    Public WithEvents adapters As System.Windows.Forms.ComboBox
    Public WithEvents PostDelivery_textbox As System.Windows.Forms.TextBox
    Public WithEvents WebRoot_textbox As System.Windows.Forms.TextBox
    Public WithEvents PublishPointFlags_tbox As System.Windows.Forms.TextBox
    Public WithEvents PublishPointSite_tbox As System.Windows.Forms.TextBox
    Public WithEvents PublishPointRealm_tbox As System.Windows.Forms.TextBox
    Public WithEvents PublishPointPassword_tbox As System.Windows.Forms.TextBox
    Public WithEvents PublishPointUserName_tbox As System.Windows.Forms.TextBox
    Public WithEvents FTPAccountPassword_tbox As System.Windows.Forms.TextBox
    Public WithEvents FTPAccount_tbox As System.Windows.Forms.TextBox
    Public WithEvents PreloadPowerPoint_cbox As System.Windows.Forms.CheckBox
    Public WithEvents XarchiverPassword_tbox As System.Windows.Forms.TextBox
    Public WithEvents CheckFTPAccount_btn As System.Windows.Forms.Button
    Public WithEvents WebServiceAddress_tbox As System.Windows.Forms.TextBox
    Public WithEvents FTPServerPort As System.Windows.Forms.TextBox
    Public WithEvents FTPServer As System.Windows.Forms.TextBox
    Public WithEvents SMTPServer_tbox As System.Windows.Forms.TextBox
    Public WithEvents LocalAdminEmail_tbox As System.Windows.Forms.TextBox
    Public WithEvents FTPSubDirect_tbox As System.Windows.Forms.TextBox
    Public WithEvents Chat_URL_tbox As System.Windows.Forms.TextBox
    Public WithEvents Chat_Type_DropBox As System.Windows.Forms.ComboBox
End Class
