Public Class F_Config
    Inherits Form
    Friend WithEvents TextBox_ID As New TextBox
    Friend WithEvents Label_Place As New Label
End Class
