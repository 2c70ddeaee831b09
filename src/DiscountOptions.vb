''' <summary>
''' Discount choice opened by Form1's Button8 once pass3 or the manager password allows it. Each
''' choice closes this window and runs the matching Form1 routine: Discount1 takes a percentage
''' off the line numbered in Text6 (with no line chosen it stays on Button8 for the items entered
''' next), Discount2 a percentage off every line and Discount3 an amount off the whole ticket.
''' </summary>
Friend Class DiscountOptions
    Inherits System.Windows.Forms.Form

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Button1.Top = Button1.Top + 1
        Pause(0.04)
        Button1.Top = Button1.Top - 1
        Me.Close()
        Form1.Discount1()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Button2.Top = Button2.Top + 1
        Pause(0.04)
        Button2.Top = Button2.Top - 1
        Me.Close()
        Form1.Discount2()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Button3.Top = Button3.Top + 1
        Pause(0.04)
        Button3.Top = Button3.Top - 1
        Me.Close()
        Form1.Discount3()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Button5.Top = Button5.Top + 1
        Pause(0.04)
        Button5.Top = Button5.Top - 1
        Me.Close()
        Form1.Text1.Focus()
    End Sub
End Class
