Imports System.Web
Imports System.Web.Services

Imports System.Net
Imports System.Security.Policy


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MerchantWARE
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every control field below is Nothing until InitializeComponent runs, so nothing may use them
    ''' before this call.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is still disposed even if disposing the components
        ' throws.
        Try
            ' The disposing flag is False when this is reached from the finalizer, and then
            ' managed components must not be touched. components stays Nothing when the designer
            ' added no component that needs a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This runs on both the disposing and the finalizer paths, so the base form always
            ' gets to release its window handle and child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control to one moves any Handles-bound
    ''' event handlers over to the new instance.
    ''' </summary>
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents lblLast4Digits As System.Windows.Forms.Label
    Friend WithEvents lblResultURL As System.Windows.Forms.Label
    Friend WithEvents lblAuthCode As System.Windows.Forms.Label
    Friend WithEvents lblRefID As System.Windows.Forms.Label
    Friend WithEvents lblResult As System.Windows.Forms.Label
    Friend WithEvents wb As System.Windows.Forms.WebBrowser
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents Timer5 As System.Windows.Forms.Timer
    Friend WithEvents Timer6 As System.Windows.Forms.Timer
    Friend WithEvents Timer7 As System.Windows.Forms.Timer
    Friend WithEvents txtRefNum As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LabelAmount As System.Windows.Forms.Label
    Friend WithEvents LabelSiteID As System.Windows.Forms.Label
    Friend WithEvents LabelKey As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Command18 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' Ticks1 starts at zero because no initializer is given.
    ''' </summary>
    Dim Ticks1 As Integer
    Dim resultURL As String
    Dim strAmount As String
    Dim sURL As String
    Dim strName As String
    Dim transportKey As String
    Dim MerchantID As String
    Dim UserID As String
    Dim Amount As String
    Dim Invoice As String
    Dim StrTerminalID As String


    ''' <summary>
    ''' These fields have no initializer, so they stay Nothing until something assigns them.
    ''' </summary>
    Dim Status As String
    Dim AuthorizationCode As String
    Dim AccountNumber As String


    Dim Token As String
    Dim PaymentType As String
    Dim TransactionType As String
    Dim ErrorMessage1 As String
    Dim AmountApproved As Single

    Dim webReq As System.Net.WebRequest
    Dim xmlString As String


End Class
