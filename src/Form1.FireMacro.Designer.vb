Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label127 As Label
    Friend WithEvents Label134 As Label
    Friend WithEvents NumericUpDown44 As NumericUpDown
    Friend WithEvents Label135 As Label
    Friend WithEvents Label132 As Label
    Friend WithEvents NumericUpDown43 As NumericUpDown
    Friend WithEvents Label133 As Label
    Friend WithEvents Label136 As Label
End Class
