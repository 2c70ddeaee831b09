Partial Class Form44

    ''' <summary>
    ''' The first button (Button3, Enter) answers "vbYes".
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        msgboxYNresult = "vbYes"
        Me.Close()
    End Sub

    ''' <summary>
    ''' The second button (Button4, Escape) answers "vbNo".
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        msgboxYNresult = "vbNo"
        Me.Close()
    End Sub

    ''' <summary>
    ''' The close image, shown when msgboxYN is asked for it, closes without a "vbYes".
    ''' </summary>
    Private Sub Image3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Image3.Click
        msgboxYNresult = "vbNo"
        Me.Close()
    End Sub

End Class
