Partial Class Form21
    Inherits System.Windows.Forms.Form

    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents ImgChk1 As System.Windows.Forms.PictureBox
    Public WithEvents ImgUnChk1 As System.Windows.Forms.PictureBox
    Public WithEvents ImgUnOpt2 As System.Windows.Forms.PictureBox
    Public WithEvents ImgUnOpt1 As System.Windows.Forms.PictureBox
End Class
