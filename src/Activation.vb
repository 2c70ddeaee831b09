''' <summary>
''' Activation key prompt shown by ActivationInputBox: the input box (Form43), whose Text1 takes
''' the key. OK returns Text1 through inputbox1Result; Cancel sets CnclChck. The key is only handed
''' back to the caller here.
''' </summary>
Friend Class Activation
    Inherits Form43

    Public Sub New()
        MyBase.New()
        Name = "Activation"
        Text = "Activation"
        Label1.Text = "Please enter your activation key:"
    End Sub
End Class
