Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBox19 As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents TextBox21 As TextBox
    Friend WithEvents Label28 As Label
    Friend WithEvents TextBox22 As TextBox
    Friend WithEvents RadioButton7 As RadioButton
    Friend WithEvents Label29 As Label
    Friend WithEvents TextBox23 As TextBox
    Friend WithEvents Label30 As Label
    Friend WithEvents TextBox24 As TextBox
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents Label31 As Label
    Friend WithEvents TextBox20 As TextBox
    Friend WithEvents Label32 As Label
    Friend WithEvents TextBox25 As TextBox
End Class
