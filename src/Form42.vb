' Centers the form when it loads and appends Ver to Label1's existing text after a space.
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
Partial Friend Class Form42
    Inherits System.Windows.Forms.Form
    Private Sub Form42_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        CenterForm(Me)
        ' Appending instead of replacing keeps the label's designer text in front of Ver.
        Label1.Text = Label1.Text & " " & Ver
    End Sub
End Class
