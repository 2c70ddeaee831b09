''' <summary>
''' Drill-down list for the close-register report (Form13). Form13 fills the title in Label3 and the
''' rows of DataGridView1, then sizes the window and places Button21; Button21 closes it.
''' </summary>
Friend Class GeneralGridWindow
    Inherits System.Windows.Forms.Form

    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        Button21.Top = Button21.Top + 1
        Pause(0.04)
        Button21.Top = Button21.Top - 1
        Me.Close()
    End Sub
End Class
