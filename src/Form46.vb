''' <summary>
''' Opened from Form1's menu item ix (permission pass10). Nothing in the program shows what this
''' screen does, so it only offers the way back to the main menu.
''' </summary>
Partial Class Form46

    ''' <summary>
    ''' Returns to the main menu form.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Button12.Top += 1
        Pause(0.04)
        Button12.Top -= 1
        Me.Close()
        Form1.Show()
        Form1.Activate()
    End Sub

    Private Sub Form46_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        CenterForm(Me)
    End Sub

End Class
