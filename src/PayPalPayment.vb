''' <summary>
''' Integration-fee purchase screen opened by PCCharge when CheckMID finds no valid integration
''' password. There is no payment service here: this screen records no payment, stores nothing and
''' unlocks nothing, so the integration stays unpaid. Purchase only says so.
''' </summary>
Friend Class PayPalPayment
    Inherits System.Windows.Forms.Form

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Button1.Top = Button1.Top + 1
        Pause(0.04)
        Button1.Top = Button1.Top - 1
        MsgBox("The purchase of the integration can not be completed from this screen." & vbNewLine & "No payment was made and the PCCharge integration remains locked.", MsgBoxStyle.Information, "Information")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Button2.Top = Button2.Top + 1
        Pause(0.04)
        Button2.Top = Button2.Top - 1
        Me.Close()
    End Sub
End Class
