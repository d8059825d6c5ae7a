Partial Class Form2
    Inherits System.Windows.Forms.Form

    Friend WithEvents Timer1 As Timer
    Friend WithEvents Afdeling As TextBox
    Friend WithEvents LAfdeling As Label
    Friend WithEvents USBDetected As Label
    Friend WithEvents B1 As PictureBox
    Friend WithEvents B2 As PictureBox
    Friend WithEvents B3 As PictureBox
    Friend WithEvents B4 As PictureBox
    Friend WithEvents T2 As PictureBox
    Friend WithEvents T3 As PictureBox
    Friend WithEvents T4 As PictureBox
    Friend WithEvents T1 As PictureBox
    Friend WithEvents BackupLabel As Label
    Friend WithEvents CloseLabel As Label
    Friend WithEvents Afsluiten As Label
    Friend WithEvents LBezoekers As Label
    Friend WithEvents LThuisploeg As Label
    Friend WithEvents SPT4 As TextBox
    Friend WithEvents TSPST1 As TextBox
    Friend WithEvents SPT1 As TextBox
    Friend WithEvents Timer4 As Timer
    Friend WithEvents Timer5 As Timer
    Friend WithEvents SPB4 As TextBox
    Friend WithEvents SPB3 As TextBox
    Friend WithEvents SPB2 As TextBox
    Friend WithEvents SPB1 As TextBox
    Friend WithEvents SPT3 As TextBox
    Friend WithEvents SPT2 As TextBox
    Friend WithEvents Timer2 As Timer
    Friend WithEvents MouseOffTimer As Timer
    Friend WithEvents TSPSB4 As TextBox
    Friend WithEvents TSPST4 As TextBox
    Friend WithEvents Week As TextBox
    Friend WithEvents LWeek As Label
End Class
