Partial Class frmCL
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label_cup_type As System.Windows.Forms.Label
    Friend WithEvents Label_cup_type_name As System.Windows.Forms.Label
    Friend WithEvents ComboBox_cup_type_name As System.Windows.Forms.ComboBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
End Class
