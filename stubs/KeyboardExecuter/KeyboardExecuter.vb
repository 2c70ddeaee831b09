' Stand-in for KeyboardExecuter.exe, the on-screen keyboard program (a Windows program) that ships
' beside PM.exe and that the Keyboard buttons of the sales screen, the customer screen and
' appointments start. A plain window that says what it is and closes when the user closes it.
Imports System.Windows.Forms

Module KeyboardExecuter

    Sub Main()
        Dim Window As New Form With {.Text = "On-Screen Keyboard"}
        Window.Controls.Add(New Label With {.Text = "Stand-in for the on-screen keyboard program.", .Dock = DockStyle.Top, .AutoSize = True})
        Application.Run(Window)
    End Sub

End Module
