' Constructs the form by running InitializeComponent, and on disposal releases the component
' container before the base Form cleans up. It also declares the form's public controls and the
' private state fields the form keeps.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Form33
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Managed components are released only on an explicit Dispose call, not when Disposing is
        ' False.
        If Disposing Then
            ' The container can be Nothing, so it is checked before disposing.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs whichever way Disposing is set, so the base Form always finishes its own cleanup.
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer


    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls' events; being Public, they are
    ''' reachable from outside the form.
    ''' </summary>
    Public WithEvents Text5 As System.Windows.Forms.TextBox
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents ImgOpt3 As System.Windows.Forms.PictureBox

    Private DataGrid1SetFocus As Boolean
    ''' <summary>
    ''' A class-level Dim is private; a(9) holds ten strings, indices 0 through 9, each starting as
    ''' Nothing.
    ''' </summary>
    Dim a(9) As String
    Private date2 As String
    Private FromAccount As String
    Private ToAccount As String
    ''' <summary>
    ''' Starts at 0, just as DataGrid1SetFocus starts False.
    ''' </summary>
    Private index As Integer

End Class
