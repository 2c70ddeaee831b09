Partial Class Form21
    Inherits System.Windows.Forms.Form

    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents ImgChk1 As System.Windows.Forms.PictureBox
    Public WithEvents ImgUnChk1 As System.Windows.Forms.PictureBox
    Public WithEvents ImgUnOpt2 As System.Windows.Forms.PictureBox
    Public WithEvents ImgUnOpt1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Image1 As System.Windows.Forms.PictureBox
End Class
