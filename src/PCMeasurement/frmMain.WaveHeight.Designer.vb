Namespace PCMeasurement
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents txt波高補正X2 As System.Windows.Forms.TextBox
    Friend WithEvents txt波高補正X1 As System.Windows.Forms.TextBox
    Friend WithEvents txt波高補正Y3 As System.Windows.Forms.TextBox
    Friend WithEvents txt波高補正Y2 As System.Windows.Forms.TextBox
    Friend WithEvents txt波高補正Y1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txt波高ResultHex As System.Windows.Forms.TextBox
    Friend WithEvents txt波高Result As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txt波高Send As System.Windows.Forms.TextBox
    Public WithEvents cmd波高計測 As System.Windows.Forms.Button
    Friend WithEvents chkPRSET As System.Windows.Forms.CheckBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents txtPRESTIME As System.Windows.Forms.TextBox

End Class
End Namespace
