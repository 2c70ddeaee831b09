''' <summary>
''' Password prompt shown by PassInputBox1: the input box (Form43), whose Label1 holds the prompt
''' and Text1 masks what is typed. OK returns Text1 through inputbox1Result; Cancel sets CnclChck.
''' </summary>
Friend Class PassInputForm
    Inherits Form43

    Public Sub New()
        MyBase.New()
        Name = "PassInputForm"
        Text = "Password"
        Text1.PasswordChar = "*"c
    End Sub
End Class
