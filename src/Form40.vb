' Maximizes the help window, moves its buttons and browser to fit the larger size, and loads an
' online support page unless the browser reports being offline. Two buttons step back and forward
' through the browser history. The third stops loading, closes this form and shows Form1 again.
Imports Microsoft.Win32
Imports Microsoft
Imports System
Imports System.Windows.Forms
Imports System.Net.Mail
Imports System.Security.Permissions
Imports System.Web
Imports System.Math
Imports System.IO.Directory
Imports System.IO.File
Partial Friend Class Form40
    Inherits System.Windows.Forms.Form
    Private Sub Form40_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim x As Integer
        ' Width is read before maximizing so that the growth can be measured afterward.
        x = Me.Width
        Me.WindowState = FormWindowState.Maximized
        Button17.Left = Me.Width - 120
        Button17.Top = Me.Height - 120
        ' Buttons placed in the middle shift right by half the width gained, so a form that grows
        ' from 800 to 1280 moves each of them 240 pixels.
        Button15.Left = (Button15.Left + ((Me.Width - x) / 2))
        Button15.Top = Me.Height - 120
        Button16.Left = (Button16.Left + ((Me.Width - x) / 2))
        Button16.Top = Me.Height - 120
        WebBrowser1.Width = Me.Width - 10
        WebBrowser1.Height = Me.Height - 150
        ' When the browser is offline, the page is never requested and only the message is shown.
        If WebBrowser1.IsOffline = True Then
            MsgBox("You must have an active internet connection to get online help!", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        WebBrowser1.Navigate(New Uri("https://www.helpdesk.example/support"))
        WebBrowser1.ScriptErrorsSuppressed = True
    End Sub
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        ' Moving the button down one pixel and back again, with a Pause call between, gives a
        ' pressed look.
        Button17.Top = Button17.Top + 1
        Pause(0.04)
        Button17.Top = Button17.Top - 1

        WebBrowser1.Stop()
        Me.Close()
        Form1.Show()
        Form1.Activate()

    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        Button15.Top = Button15.Top + 1
        Pause(0.04)
        Button15.Top = Button15.Top - 1
        WebBrowser1.GoBack()
    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        Button16.Top = Button16.Top + 1
        Pause(0.04)
        Button16.Top = Button16.Top - 1
        WebBrowser1.GoForward()
    End Sub
End Class
