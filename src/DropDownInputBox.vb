''' <summary>
''' Pick-one-of-a-list box shown by DropDownInputBox1, which adds the choices to Combo1 before
''' showing it. The callers split the answer into the two matrix variations, so a choice is
''' required: the first entry is preselected and there is no cancel. OK returns the choice through
''' inputbox1Result and empties the list for the next call.
''' </summary>
Friend Class DropDownInputBox
    Inherits System.Windows.Forms.Form

    Private Sub DropDownInputBox_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible And Combo1.SelectedIndex < 0 And Combo1.Items.Count > 0 Then
            Combo1.SelectedIndex = 0
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Button1.Top = Button1.Top + 1
        Pause(0.04)
        Button1.Top = Button1.Top - 1
        inputbox1Result = Combo1.Text
        CnclChck = False
        Combo1.Items.Clear()
        Me.Close()
    End Sub
End Class
