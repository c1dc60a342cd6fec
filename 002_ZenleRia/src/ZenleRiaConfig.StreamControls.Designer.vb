Partial Class ZenleRiaConfig
    Inherits System.Windows.Forms.Form


    Public WithEvents PushPull As System.Windows.Forms.ComboBox
    Public WithEvents PushServer As System.Windows.Forms.TextBox
    Public WithEvents Cancel As System.Windows.Forms.Button
    Public WithEvents LiveWebcast As System.Windows.Forms.CheckBox
    Public WithEvents StreamPort1 As System.Windows.Forms.TextBox
    Public WithEvents UserName As System.Windows.Forms.TextBox
    Public WithEvents Save As System.Windows.Forms.Button

End Class
