''' <summary>
''' Message editor for the mailing list e-mail and SMS blasts of Form60. Send hands the subject and
''' body over through MsgSubject1 and MsgBody1; Cancel sets CnclChck, which Form60 reads after the
''' dialog closes.
''' </summary>
Friend Class ComposeMsg
    Inherits System.Windows.Forms.Form

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Button1.Top = Button1.Top + 1
        Pause(0.04)
        Button1.Top = Button1.Top - 1
        MsgSubject1 = Text1.Text
        MsgBody1 = Text2.Text
        CnclChck = False
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Button2.Top = Button2.Top + 1
        Pause(0.04)
        Button2.Top = Button2.Top - 1
        CnclChck = True
        Me.Close()
    End Sub
End Class
