Partial Class Form11

    ''' <summary>
    ''' Shows the registration state as Form1.CheckSerial finds it (Setup.pass is "Accepted").
    ''' A copy that is not registered runs in demo mode: DEMO is set here, and Form1_Load then
    ''' applies the demo limit after this notice closes. No key is taken here.
    ''' </summary>
    Private Sub Form11_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Label3.Text = "Version " & Ver
        If Form1.CheckSerial() = True Then
            Label2.Text = "This copy is registered."
        Else
            Label2.Text = "This copy is not registered. It runs in demo mode."
            DEMO = True
        End If
    End Sub

    ''' <summary>
    ''' Exit, shown with the notice at start: ends the program.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        End
    End Sub

    ''' <summary>
    ''' Continue, shown with the notice at start: goes on in the mode shown.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Support, shown with About: opens the same help page as Form1's help menu item.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Form1.hlp_Click(Button3, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' OK, shown with About: closes the window.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Me.Close()
    End Sub

End Class
