' A Windows Forms screen whose click handlers give a one-pixel press effect, then either return to
' Form1 or start a keyboard program.
Partial Class Form22
    Inherits System.Windows.Forms.Form

    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents MonthView1 As System.Windows.Forms.MonthCalendar
    Friend WithEvents Button3 As System.Windows.Forms.Button

    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        ' Moving the button down one pixel, calling Pause, then moving it back makes the click
        ' look like a press, with no net change to Top.
        Button23.Top = Button23.Top + 1
        Pause(0.04)
        Button23.Top = Button23.Top - 1
        ' The press effect finishes before this form closes; Form1 is then shown and activated so
        ' focus returns there.
        Me.Close()
        Form1.Show()
        Form1.Activate()
    End Sub

    ' Opens the on-screen keyboard, as Button2 does on the sales screen and the customer capture
    ' dialog.
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Button2.Top = Button2.Top + 1
        Pause(0.04)
        Button2.Top = Button2.Top - 1
        ' The path is built from the running executable's folder, so the keyboard program must sit
        ' beside it or Process.Start throws.
        Process.Start(Application.StartupPath & "\KeyboardExecuter.exe")
    End Sub

End Class
