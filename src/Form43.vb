Partial Class Form43

    ''' <summary>
    ''' OK (or Enter): inputbox1 returns the typed text.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        inputbox1Result = Text1.Text
        CnclChck = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel (or Escape): CnclChck tells the caller the input was cancelled; the result is empty.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        inputbox1Result = ""
        CnclChck = True
        Me.Close()
    End Sub

End Class
