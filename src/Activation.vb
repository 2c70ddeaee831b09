''' <summary>
''' Activation key prompt shown by ActivationInputBox. Text1 takes the key. OK returns Text1 through
''' inputbox1Result; Cancel sets CnclChck. The key is only handed back to the caller here.
''' </summary>
Friend Class Activation
    Inherits System.Windows.Forms.Form

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Button1.Top = Button1.Top + 1
        Pause(0.04)
        Button1.Top = Button1.Top - 1
        inputbox1Result = Text1.Text
        CnclChck = False
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Button2.Top = Button2.Top + 1
        Pause(0.04)
        Button2.Top = Button2.Top - 1
        inputbox1Result = ""
        CnclChck = True
        Me.Close()
    End Sub
End Class
