' Declares the designer-generated half of a Windows Forms window: a constructor that builds its
' controls, a Dispose override that releases the designer's component container, and a large set
' of form-level fields. It also binds the ANSI kernel32 volume-information function. None of the
' fields has an initializer, so each starts at its type's default.
Imports System.Data.SqlClient
Imports System
Imports PM.Common
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices
Imports ADODB
Imports System.String
Imports System.Object

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the designer's controls, so code that touches them must run after this call.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Managed components are released only on an explicit Dispose (Disposing True), not on the
        ' finalizer path.
        If Disposing Then
            ' The container can be Nothing, and this check avoids a NullReferenceException.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs on both paths so the base Form always frees its own resources.
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets Handles clauses bind to this item, and assigning a new object moves those
    ''' handlers to it.
    ''' </summary>
    Friend WithEvents FInv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Image5 As System.Windows.Forms.PictureBox

    Private t3 As Single
    Private t8 As Single
    Private t2 As Single
    Private t4 As Single
    Private sn1() As String
    Private pass As String
    Private pass1() As String
    Private Serial As Integer
    Private result As Boolean
    ''' <summary>
    ''' Bound 11 gives twelve elements, indexed 0 through 11, each Nothing at first.
    ''' </summary>
    Private array1(11) As String
    Friend k As Short
    Private mainMenuNum As Short
    Private MainSubMenu As String
    Private nm As Boolean
    Private nsm As Boolean
    Private q4 As String 'holds reports
    Private q2 As String 'holds settings
    Private q0 As String 'holds invoicing
    Private q1 As String 'holds sales control panel
    Private q3 As String 'holds system config
    Private q5 As String 'holds system management

    Private t22 As Single
    Private t88 As Single
    Private t44 As Single

    Private TotalText As String
    Private DescText As String
    Private PriceText As String
    Private TotPriceText As String

    Private DayRestrictions As Boolean
    Private ClassRestrictions As Boolean
    Private DateRestrictions As Boolean
    Private ItemRestrictions As Boolean
    Private TimeRestrictions As Boolean
    ''' <summary>
    ''' Arrays declared without bounds stay Nothing until assigned or ReDim'd, so reading Length
    ''' first throws.
    ''' </summary>
    Private ValidClass() As String
    Private ValidDate() As String
    Private ValidDay() As String
    Private ValidItem() As String
    Private ValidTime() As String

    Private RungClass() As String
    Private RungItem() As String
    Private AffectedItem() As String
    Private DateRestrictionCleared As Boolean
    Private ClassRestrictionCleared As Boolean
    Private DayRestrictionCleared As Boolean
    Private ItemRestrictionCleared As Boolean
    Private TimeRestrictionCleared As Boolean
    Private move1 As Short
    Private move2 As Short

    Private SaleDayRestrictions As Boolean
    Private SaleDateRestrictions As Boolean
    Private SaleTimeRestrictions As Boolean
    Private SaleValidDate() As String
    Private SaleValidDay() As String
    Private SaleValidTime() As String
    Private SaleDateRestrictionCleared As Boolean
    Private SaleDayRestrictionCleared As Boolean
    Private SaleTimeRestrictionCleared As Boolean
    Private AutoSale As String
    Private SaleItem As String

    ''' <summary>
    ''' The buffer strings must be pre-sized, with their lengths passed alongside. The serial comes
    ''' back through the ByRef Integer, and a zero return means failure.
    ''' </summary>
    Private Declare Ansi Function GetVolumeInformation Lib "kernel32" Alias "GetVolumeInformationA" _
       (ByVal lpRootPathName As String, _
        ByVal lpVolumeNameBuffer As String, _
        ByVal nVolumeNameSize As Integer, _
        ByRef lpVolumeSerialNumber As Integer, _
        ByRef lpMaximumComponentLength As Integer, _
        ByRef lpFileSystemFlags As Integer, _
        ByVal lpFileSystemNameBuffer As String, _
        ByVal nFileSystemNameSize As Integer) As Integer

    Dim UrlString As String
    Private origWidth As Integer
    Private origHeight As Integer
    ''' <summary>
    ''' SizeF is a structure, so this starts as 0 by 0, not Nothing.
    ''' </summary>
    Private fSize As SizeF

End Class
