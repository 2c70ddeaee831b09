Option Strict Off
Option Explicit On

Imports PM.ClaseBaseDeDatos
Imports System.Data.SqlClient
Imports System.Math
Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class Sales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first, because every control field below stays Nothing until it
    ''' creates and assigns them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base form release its handle and child controls even if disposing
        ' the container throws.
        Try
            ' components is Nothing when the designer placed no component that needs a container,
            ' so the check keeps Dispose from failing on a form without one.
            If disposing AndAlso components IsNot Nothing Then
                ' Disposing the container disposes each component registered in it; the child
                ' controls in Controls are released by the base call in the Finally block instead.
                components.Dispose()
            End If
        Finally
            ' When disposing is False the call comes from the finalizer, so only the base class
            ' runs and no managed field is touched.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Frame6 = New System.Windows.Forms.GroupBox()
        Me.Combo2 = New System.Windows.Forms.ComboBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.ImgOpt1 = New System.Windows.Forms.PictureBox()
        Me.ImgUnOpt1 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ImgOpt2 = New System.Windows.Forms.PictureBox()
        Me.ImgUnOpt2 = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ImgOpt3 = New System.Windows.Forms.PictureBox()
        Me.ImgUnOpt3 = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ImgOpt4 = New System.Windows.Forms.PictureBox()
        Me.ImgUnOpt4 = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Text10 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ImgOpt5 = New System.Windows.Forms.PictureBox()
        Me.ImgUnOpt5 = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.Command4 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.List4 = New System.Windows.Forms.ListBox()
        Me.Command5 = New System.Windows.Forms.Button()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Combo3 = New System.Windows.Forms.ComboBox()
        Me.Command6 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.List5 = New System.Windows.Forms.ListBox()
        Me.Command7 = New System.Windows.Forms.Button()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Text6 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.List2 = New System.Windows.Forms.ListBox()
        Me.Command9 = New System.Windows.Forms.Button()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me.ImgChk5 = New System.Windows.Forms.PictureBox()
        Me.ImgUnChk5 = New System.Windows.Forms.PictureBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ImgChk6 = New System.Windows.Forms.PictureBox()
        Me.ImgUnChk6 = New System.Windows.Forms.PictureBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.ImgChk7 = New System.Windows.Forms.PictureBox()
        Me.ImgUnChk7 = New System.Windows.Forms.PictureBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ImgChk8 = New System.Windows.Forms.PictureBox()
        Me.ImgUnChk8 = New System.Windows.Forms.PictureBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ImgChk9 = New System.Windows.Forms.PictureBox()
        Me.ImgUnChk9 = New System.Windows.Forms.PictureBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.ImgChk10 = New System.Windows.Forms.PictureBox()
        Me.ImgUnChk10 = New System.Windows.Forms.PictureBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ImgChk11 = New System.Windows.Forms.PictureBox()
        Me.ImgUnChk11 = New System.Windows.Forms.PictureBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Text7 = New System.Windows.Forms.TextBox()
        Me.ImgChk1 = New System.Windows.Forms.PictureBox()
        Me.ImgUnChk1 = New System.Windows.Forms.PictureBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ImgChk2 = New System.Windows.Forms.PictureBox()
        Me.ImgUnChk2 = New System.Windows.Forms.PictureBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Text9 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Text8 = New System.Windows.Forms.TextBox()
        Me.ImgChk3 = New System.Windows.Forms.PictureBox()
        Me.ImgUnChk3 = New System.Windows.Forms.PictureBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.ImgChk4 = New System.Windows.Forms.PictureBox()
        Me.ImgUnChk4 = New System.Windows.Forms.PictureBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.List3 = New System.Windows.Forms.ListBox()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.MonthView1 = New System.Windows.Forms.MonthCalendar()
        Me.MonthView2 = New System.Windows.Forms.MonthCalendar()
        Me.Frame6.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame2.SuspendLayout()
        CType(Me.ImgOpt1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnOpt1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgOpt2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnOpt2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgOpt3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnOpt3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgOpt4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnOpt4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgOpt5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnOpt5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgChk5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnChk5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgChk6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnChk6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgChk7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnChk7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgChk8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnChk8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgChk9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnChk9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgChk10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnChk10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgChk11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnChk11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgChk1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnChk1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgChk2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnChk2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgChk3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnChk3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgChk4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnChk4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame6
        '
        Me.Frame6.Controls.Add(Me.Combo2)
        Me.Frame6.Location = New System.Drawing.Point(12, 8)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(360, 50)
        Me.Frame6.TabIndex = 0
        Me.Frame6.Text = "Sale Name"
        '
        'Combo2
        '
        Me.Combo2.Location = New System.Drawing.Point(10, 18)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.FormattingEnabled = True
        Me.Combo2.Size = New System.Drawing.Size(340, 21)
        Me.Combo2.TabIndex = 1
        Me.Combo2.Text = "Name a New or Select an Existing Sale"
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.ImgOpt1)
        Me.Frame1.Controls.Add(Me.ImgUnOpt1)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.ImgOpt2)
        Me.Frame1.Controls.Add(Me.ImgUnOpt2)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.ImgOpt3)
        Me.Frame1.Controls.Add(Me.ImgUnOpt3)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.TextBox2)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.ImgOpt4)
        Me.Frame1.Controls.Add(Me.ImgUnOpt4)
        Me.Frame1.Controls.Add(Me.Label7)
        Me.Frame1.Controls.Add(Me.TextBox3)
        Me.Frame1.Controls.Add(Me.Label8)
        Me.Frame1.Controls.Add(Me.Text10)
        Me.Frame1.Controls.Add(Me.Label9)
        Me.Frame1.Controls.Add(Me.ImgOpt5)
        Me.Frame1.Controls.Add(Me.ImgUnOpt5)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.TextBox1)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Location = New System.Drawing.Point(12, 64)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(360, 160)
        Me.Frame1.TabIndex = 2
        Me.Frame1.Text = "Type of Sale"
        '
        'ImgOpt1
        '
        Me.ImgOpt1.Location = New System.Drawing.Point(10, 24)
        Me.ImgOpt1.Name = "ImgOpt1"
        Me.ImgOpt1.BackColor = System.Drawing.Color.Black
        Me.ImgOpt1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgOpt1.Size = New System.Drawing.Size(13, 13)
        Me.ImgOpt1.TabIndex = 3
        '
        'ImgUnOpt1
        '
        Me.ImgUnOpt1.Location = New System.Drawing.Point(10, 24)
        Me.ImgUnOpt1.Name = "ImgUnOpt1"
        Me.ImgUnOpt1.BackColor = System.Drawing.Color.White
        Me.ImgUnOpt1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgUnOpt1.Size = New System.Drawing.Size(13, 13)
        Me.ImgUnOpt1.TabIndex = 4
        Me.ImgUnOpt1.Visible = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(30, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(300, 17)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Buy one, get one 50% off"
        '
        'ImgOpt2
        '
        Me.ImgOpt2.Location = New System.Drawing.Point(10, 50)
        Me.ImgOpt2.Name = "ImgOpt2"
        Me.ImgOpt2.BackColor = System.Drawing.Color.Black
        Me.ImgOpt2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgOpt2.Size = New System.Drawing.Size(13, 13)
        Me.ImgOpt2.TabIndex = 6
        Me.ImgOpt2.Visible = False
        '
        'ImgUnOpt2
        '
        Me.ImgUnOpt2.Location = New System.Drawing.Point(10, 50)
        Me.ImgUnOpt2.Name = "ImgUnOpt2"
        Me.ImgUnOpt2.BackColor = System.Drawing.Color.White
        Me.ImgUnOpt2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgUnOpt2.Size = New System.Drawing.Size(13, 13)
        Me.ImgUnOpt2.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(30, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(300, 17)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Buy one, get one FREE"
        '
        'ImgOpt3
        '
        Me.ImgOpt3.Location = New System.Drawing.Point(10, 76)
        Me.ImgOpt3.Name = "ImgOpt3"
        Me.ImgOpt3.BackColor = System.Drawing.Color.Black
        Me.ImgOpt3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgOpt3.Size = New System.Drawing.Size(13, 13)
        Me.ImgOpt3.TabIndex = 9
        Me.ImgOpt3.Visible = False
        '
        'ImgUnOpt3
        '
        Me.ImgUnOpt3.Location = New System.Drawing.Point(10, 76)
        Me.ImgUnOpt3.Name = "ImgUnOpt3"
        Me.ImgUnOpt3.BackColor = System.Drawing.Color.White
        Me.ImgUnOpt3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgUnOpt3.Size = New System.Drawing.Size(13, 13)
        Me.ImgUnOpt3.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(30, 74)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(105, 17)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Buy one, get one"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(140, 71)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(45, 20)
        Me.TextBox2.TabIndex = 12
        Me.TextBox2.Text = "0"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(190, 74)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 17)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "% off"
        '
        'ImgOpt4
        '
        Me.ImgOpt4.Location = New System.Drawing.Point(10, 102)
        Me.ImgOpt4.Name = "ImgOpt4"
        Me.ImgOpt4.BackColor = System.Drawing.Color.Black
        Me.ImgOpt4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgOpt4.Size = New System.Drawing.Size(13, 13)
        Me.ImgOpt4.TabIndex = 14
        Me.ImgOpt4.Visible = False
        '
        'ImgUnOpt4
        '
        Me.ImgUnOpt4.Location = New System.Drawing.Point(10, 102)
        Me.ImgUnOpt4.Name = "ImgUnOpt4"
        Me.ImgUnOpt4.BackColor = System.Drawing.Color.White
        Me.ImgUnOpt4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgUnOpt4.Size = New System.Drawing.Size(13, 13)
        Me.ImgUnOpt4.TabIndex = 15
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(30, 100)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(30, 17)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Buy"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(62, 97)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(40, 20)
        Me.TextBox3.TabIndex = 17
        Me.TextBox3.Text = "0"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(106, 100)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 17)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "get one"
        '
        'Text10
        '
        Me.Text10.Location = New System.Drawing.Point(160, 97)
        Me.Text10.Name = "Text10"
        Me.Text10.Size = New System.Drawing.Size(45, 20)
        Me.Text10.TabIndex = 19
        Me.Text10.Text = "0"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(210, 100)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 17)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "% off"
        '
        'ImgOpt5
        '
        Me.ImgOpt5.Location = New System.Drawing.Point(10, 128)
        Me.ImgOpt5.Name = "ImgOpt5"
        Me.ImgOpt5.BackColor = System.Drawing.Color.Black
        Me.ImgOpt5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgOpt5.Size = New System.Drawing.Size(13, 13)
        Me.ImgOpt5.TabIndex = 21
        Me.ImgOpt5.Visible = False
        '
        'ImgUnOpt5
        '
        Me.ImgUnOpt5.Location = New System.Drawing.Point(10, 128)
        Me.ImgUnOpt5.Name = "ImgUnOpt5"
        Me.ImgUnOpt5.BackColor = System.Drawing.Color.White
        Me.ImgUnOpt5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgUnOpt5.Size = New System.Drawing.Size(13, 13)
        Me.ImgUnOpt5.TabIndex = 22
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(30, 126)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(105, 17)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Every item"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(140, 123)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(45, 20)
        Me.TextBox1.TabIndex = 24
        Me.TextBox1.Text = "0"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(190, 126)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 17)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "% off"
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.Label27)
        Me.Frame3.Controls.Add(Me.Combo1)
        Me.Frame3.Controls.Add(Me.Command4)
        Me.Frame3.Controls.Add(Me.Button1)
        Me.Frame3.Controls.Add(Me.Label10)
        Me.Frame3.Controls.Add(Me.List4)
        Me.Frame3.Controls.Add(Me.Command5)
        Me.Frame3.Controls.Add(Me.Label26)
        Me.Frame3.Controls.Add(Me.Combo3)
        Me.Frame3.Controls.Add(Me.Command6)
        Me.Frame3.Controls.Add(Me.Button2)
        Me.Frame3.Controls.Add(Me.Label11)
        Me.Frame3.Controls.Add(Me.List5)
        Me.Frame3.Controls.Add(Me.Command7)
        Me.Frame3.Location = New System.Drawing.Point(12, 230)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(360, 262)
        Me.Frame3.TabIndex = 26
        Me.Frame3.Text = "Classes and Items/Services on Sale"
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(10, 20)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(80, 17)
        Me.Label27.TabIndex = 27
        Me.Label27.Text = "Class"
        '
        'Combo1
        '
        Me.Combo1.Location = New System.Drawing.Point(10, 38)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.FormattingEnabled = True
        Me.Combo1.Size = New System.Drawing.Size(200, 21)
        Me.Combo1.TabIndex = 28
        Me.Combo1.Text = "Select a Class"
        '
        'Command4
        '
        Me.Command4.Location = New System.Drawing.Point(215, 37)
        Me.Command4.Name = "Command4"
        Me.Command4.Size = New System.Drawing.Size(60, 23)
        Me.Command4.TabIndex = 29
        Me.Command4.Text = "Add"
        Me.Command4.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(280, 37)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(70, 23)
        Me.Button1.TabIndex = 30
        Me.Button1.Text = "Add All"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(10, 64)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(200, 17)
        Me.Label10.TabIndex = 31
        Me.Label10.Text = "Classes on sale:"
        '
        'List4
        '
        Me.List4.Location = New System.Drawing.Point(10, 82)
        Me.List4.Name = "List4"
        Me.List4.FormattingEnabled = True
        Me.List4.Size = New System.Drawing.Size(200, 56)
        Me.List4.TabIndex = 32
        '
        'Command5
        '
        Me.Command5.Location = New System.Drawing.Point(215, 82)
        Me.Command5.Name = "Command5"
        Me.Command5.Size = New System.Drawing.Size(60, 23)
        Me.Command5.TabIndex = 33
        Me.Command5.Text = "Remove"
        Me.Command5.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(10, 142)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(100, 17)
        Me.Label26.TabIndex = 34
        Me.Label26.Text = "Item/Service"
        '
        'Combo3
        '
        Me.Combo3.Location = New System.Drawing.Point(10, 160)
        Me.Combo3.Name = "Combo3"
        Me.Combo3.FormattingEnabled = True
        Me.Combo3.Size = New System.Drawing.Size(200, 21)
        Me.Combo3.TabIndex = 35
        Me.Combo3.Text = "Select an Item/Service"
        '
        'Command6
        '
        Me.Command6.Location = New System.Drawing.Point(215, 159)
        Me.Command6.Name = "Command6"
        Me.Command6.Size = New System.Drawing.Size(60, 23)
        Me.Command6.TabIndex = 36
        Me.Command6.Text = "Add"
        Me.Command6.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(280, 159)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(70, 23)
        Me.Button2.TabIndex = 37
        Me.Button2.Text = "Add All"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(10, 186)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(200, 17)
        Me.Label11.TabIndex = 38
        Me.Label11.Text = "Items/Services on sale:"
        '
        'List5
        '
        Me.List5.Location = New System.Drawing.Point(10, 204)
        Me.List5.Name = "List5"
        Me.List5.FormattingEnabled = True
        Me.List5.Size = New System.Drawing.Size(200, 56)
        Me.List5.TabIndex = 39
        '
        'Command7
        '
        Me.Command7.Location = New System.Drawing.Point(215, 204)
        Me.Command7.Name = "Command7"
        Me.Command7.Size = New System.Drawing.Size(60, 23)
        Me.Command7.TabIndex = 40
        Me.Command7.Text = "Remove"
        Me.Command7.UseVisualStyleBackColor = True
        '
        'Frame4
        '
        Me.Frame4.Controls.Add(Me.Label30)
        Me.Frame4.Controls.Add(Me.Text6)
        Me.Frame4.Controls.Add(Me.Label31)
        Me.Frame4.Controls.Add(Me.Text1)
        Me.Frame4.Controls.Add(Me.Command1)
        Me.Frame4.Controls.Add(Me.Label32)
        Me.Frame4.Controls.Add(Me.List2)
        Me.Frame4.Controls.Add(Me.Command9)
        Me.Frame4.Location = New System.Drawing.Point(385, 8)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(365, 130)
        Me.Frame4.TabIndex = 41
        Me.Frame4.Text = "Dates"
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(10, 22)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(40, 17)
        Me.Label30.TabIndex = 42
        Me.Label30.Text = "From"
        '
        'Text6
        '
        Me.Text6.Location = New System.Drawing.Point(50, 19)
        Me.Text6.Name = "Text6"
        Me.Text6.Size = New System.Drawing.Size(100, 20)
        Me.Text6.TabIndex = 43
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(160, 22)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(25, 17)
        Me.Label31.TabIndex = 44
        Me.Label31.Text = "To"
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(185, 19)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(100, 20)
        Me.Text1.TabIndex = 45
        '
        'Command1
        '
        Me.Command1.Location = New System.Drawing.Point(290, 18)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(65, 23)
        Me.Command1.TabIndex = 46
        Me.Command1.Text = "Add"
        Me.Command1.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(10, 46)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(100, 17)
        Me.Label32.TabIndex = 47
        Me.Label32.Text = "Sale dates:"
        '
        'List2
        '
        Me.List2.Location = New System.Drawing.Point(10, 64)
        Me.List2.Name = "List2"
        Me.List2.FormattingEnabled = True
        Me.List2.Size = New System.Drawing.Size(275, 56)
        Me.List2.TabIndex = 48
        '
        'Command9
        '
        Me.Command9.Location = New System.Drawing.Point(290, 64)
        Me.Command9.Name = "Command9"
        Me.Command9.Size = New System.Drawing.Size(65, 23)
        Me.Command9.TabIndex = 49
        Me.Command9.Text = "Remove"
        Me.Command9.UseVisualStyleBackColor = True
        '
        'Frame5
        '
        Me.Frame5.Controls.Add(Me.ImgChk5)
        Me.Frame5.Controls.Add(Me.ImgUnChk5)
        Me.Frame5.Controls.Add(Me.Label24)
        Me.Frame5.Controls.Add(Me.ImgChk6)
        Me.Frame5.Controls.Add(Me.ImgUnChk6)
        Me.Frame5.Controls.Add(Me.Label23)
        Me.Frame5.Controls.Add(Me.ImgChk7)
        Me.Frame5.Controls.Add(Me.ImgUnChk7)
        Me.Frame5.Controls.Add(Me.Label22)
        Me.Frame5.Controls.Add(Me.ImgChk8)
        Me.Frame5.Controls.Add(Me.ImgUnChk8)
        Me.Frame5.Controls.Add(Me.Label21)
        Me.Frame5.Controls.Add(Me.ImgChk9)
        Me.Frame5.Controls.Add(Me.ImgUnChk9)
        Me.Frame5.Controls.Add(Me.Label20)
        Me.Frame5.Controls.Add(Me.ImgChk10)
        Me.Frame5.Controls.Add(Me.ImgUnChk10)
        Me.Frame5.Controls.Add(Me.Label18)
        Me.Frame5.Controls.Add(Me.ImgChk11)
        Me.Frame5.Controls.Add(Me.ImgUnChk11)
        Me.Frame5.Controls.Add(Me.Label12)
        Me.Frame5.Location = New System.Drawing.Point(385, 144)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(365, 70)
        Me.Frame5.TabIndex = 50
        Me.Frame5.Text = "Days of the Week"
        '
        'ImgChk5
        '
        Me.ImgChk5.Location = New System.Drawing.Point(10, 24)
        Me.ImgChk5.Name = "ImgChk5"
        Me.ImgChk5.BackColor = System.Drawing.Color.Black
        Me.ImgChk5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgChk5.Size = New System.Drawing.Size(13, 13)
        Me.ImgChk5.TabIndex = 51
        Me.ImgChk5.Visible = False
        '
        'ImgUnChk5
        '
        Me.ImgUnChk5.Location = New System.Drawing.Point(10, 24)
        Me.ImgUnChk5.Name = "ImgUnChk5"
        Me.ImgUnChk5.BackColor = System.Drawing.Color.White
        Me.ImgUnChk5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgUnChk5.Size = New System.Drawing.Size(13, 13)
        Me.ImgUnChk5.TabIndex = 52
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(26, 22)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(70, 17)
        Me.Label24.TabIndex = 53
        Me.Label24.Text = "Monday"
        '
        'ImgChk6
        '
        Me.ImgChk6.Location = New System.Drawing.Point(98, 24)
        Me.ImgChk6.Name = "ImgChk6"
        Me.ImgChk6.BackColor = System.Drawing.Color.Black
        Me.ImgChk6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgChk6.Size = New System.Drawing.Size(13, 13)
        Me.ImgChk6.TabIndex = 54
        Me.ImgChk6.Visible = False
        '
        'ImgUnChk6
        '
        Me.ImgUnChk6.Location = New System.Drawing.Point(98, 24)
        Me.ImgUnChk6.Name = "ImgUnChk6"
        Me.ImgUnChk6.BackColor = System.Drawing.Color.White
        Me.ImgUnChk6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgUnChk6.Size = New System.Drawing.Size(13, 13)
        Me.ImgUnChk6.TabIndex = 55
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(114, 22)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(70, 17)
        Me.Label23.TabIndex = 56
        Me.Label23.Text = "Tuesday"
        '
        'ImgChk7
        '
        Me.ImgChk7.Location = New System.Drawing.Point(186, 24)
        Me.ImgChk7.Name = "ImgChk7"
        Me.ImgChk7.BackColor = System.Drawing.Color.Black
        Me.ImgChk7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgChk7.Size = New System.Drawing.Size(13, 13)
        Me.ImgChk7.TabIndex = 57
        Me.ImgChk7.Visible = False
        '
        'ImgUnChk7
        '
        Me.ImgUnChk7.Location = New System.Drawing.Point(186, 24)
        Me.ImgUnChk7.Name = "ImgUnChk7"
        Me.ImgUnChk7.BackColor = System.Drawing.Color.White
        Me.ImgUnChk7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgUnChk7.Size = New System.Drawing.Size(13, 13)
        Me.ImgUnChk7.TabIndex = 58
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(202, 22)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(70, 17)
        Me.Label22.TabIndex = 59
        Me.Label22.Text = "Wednesday"
        '
        'ImgChk8
        '
        Me.ImgChk8.Location = New System.Drawing.Point(274, 24)
        Me.ImgChk8.Name = "ImgChk8"
        Me.ImgChk8.BackColor = System.Drawing.Color.Black
        Me.ImgChk8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgChk8.Size = New System.Drawing.Size(13, 13)
        Me.ImgChk8.TabIndex = 60
        Me.ImgChk8.Visible = False
        '
        'ImgUnChk8
        '
        Me.ImgUnChk8.Location = New System.Drawing.Point(274, 24)
        Me.ImgUnChk8.Name = "ImgUnChk8"
        Me.ImgUnChk8.BackColor = System.Drawing.Color.White
        Me.ImgUnChk8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgUnChk8.Size = New System.Drawing.Size(13, 13)
        Me.ImgUnChk8.TabIndex = 61
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(290, 22)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(70, 17)
        Me.Label21.TabIndex = 62
        Me.Label21.Text = "Thursday"
        '
        'ImgChk9
        '
        Me.ImgChk9.Location = New System.Drawing.Point(10, 48)
        Me.ImgChk9.Name = "ImgChk9"
        Me.ImgChk9.BackColor = System.Drawing.Color.Black
        Me.ImgChk9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgChk9.Size = New System.Drawing.Size(13, 13)
        Me.ImgChk9.TabIndex = 63
        Me.ImgChk9.Visible = False
        '
        'ImgUnChk9
        '
        Me.ImgUnChk9.Location = New System.Drawing.Point(10, 48)
        Me.ImgUnChk9.Name = "ImgUnChk9"
        Me.ImgUnChk9.BackColor = System.Drawing.Color.White
        Me.ImgUnChk9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgUnChk9.Size = New System.Drawing.Size(13, 13)
        Me.ImgUnChk9.TabIndex = 64
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(26, 46)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(70, 17)
        Me.Label20.TabIndex = 65
        Me.Label20.Text = "Friday"
        '
        'ImgChk10
        '
        Me.ImgChk10.Location = New System.Drawing.Point(98, 48)
        Me.ImgChk10.Name = "ImgChk10"
        Me.ImgChk10.BackColor = System.Drawing.Color.Black
        Me.ImgChk10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgChk10.Size = New System.Drawing.Size(13, 13)
        Me.ImgChk10.TabIndex = 66
        Me.ImgChk10.Visible = False
        '
        'ImgUnChk10
        '
        Me.ImgUnChk10.Location = New System.Drawing.Point(98, 48)
        Me.ImgUnChk10.Name = "ImgUnChk10"
        Me.ImgUnChk10.BackColor = System.Drawing.Color.White
        Me.ImgUnChk10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgUnChk10.Size = New System.Drawing.Size(13, 13)
        Me.ImgUnChk10.TabIndex = 67
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(114, 46)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(70, 17)
        Me.Label18.TabIndex = 68
        Me.Label18.Text = "Saturday"
        '
        'ImgChk11
        '
        Me.ImgChk11.Location = New System.Drawing.Point(186, 48)
        Me.ImgChk11.Name = "ImgChk11"
        Me.ImgChk11.BackColor = System.Drawing.Color.Black
        Me.ImgChk11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgChk11.Size = New System.Drawing.Size(13, 13)
        Me.ImgChk11.TabIndex = 69
        Me.ImgChk11.Visible = False
        '
        'ImgUnChk11
        '
        Me.ImgUnChk11.Location = New System.Drawing.Point(186, 48)
        Me.ImgUnChk11.Name = "ImgUnChk11"
        Me.ImgUnChk11.BackColor = System.Drawing.Color.White
        Me.ImgUnChk11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgUnChk11.Size = New System.Drawing.Size(13, 13)
        Me.ImgUnChk11.TabIndex = 70
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(202, 46)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(70, 17)
        Me.Label12.TabIndex = 71
        Me.Label12.Text = "Sunday"
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.Label17)
        Me.Frame2.Controls.Add(Me.Text2)
        Me.Frame2.Controls.Add(Me.Label16)
        Me.Frame2.Controls.Add(Me.Text7)
        Me.Frame2.Controls.Add(Me.ImgChk1)
        Me.Frame2.Controls.Add(Me.ImgUnChk1)
        Me.Frame2.Controls.Add(Me.Label15)
        Me.Frame2.Controls.Add(Me.ImgChk2)
        Me.Frame2.Controls.Add(Me.ImgUnChk2)
        Me.Frame2.Controls.Add(Me.Label13)
        Me.Frame2.Controls.Add(Me.Label14)
        Me.Frame2.Controls.Add(Me.Text9)
        Me.Frame2.Controls.Add(Me.Label19)
        Me.Frame2.Controls.Add(Me.Text8)
        Me.Frame2.Controls.Add(Me.ImgChk3)
        Me.Frame2.Controls.Add(Me.ImgUnChk3)
        Me.Frame2.Controls.Add(Me.Label25)
        Me.Frame2.Controls.Add(Me.ImgChk4)
        Me.Frame2.Controls.Add(Me.ImgUnChk4)
        Me.Frame2.Controls.Add(Me.Label28)
        Me.Frame2.Controls.Add(Me.Command2)
        Me.Frame2.Controls.Add(Me.Label29)
        Me.Frame2.Controls.Add(Me.List3)
        Me.Frame2.Controls.Add(Me.Command3)
        Me.Frame2.Location = New System.Drawing.Point(385, 220)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(365, 150)
        Me.Frame2.TabIndex = 72
        Me.Frame2.Text = "Hours"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(10, 24)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(40, 17)
        Me.Label17.TabIndex = 73
        Me.Label17.Text = "From"
        '
        'Text2
        '
        Me.Text2.Location = New System.Drawing.Point(50, 21)
        Me.Text2.Name = "Text2"
        Me.Text2.Size = New System.Drawing.Size(25, 20)
        Me.Text2.TabIndex = 74
        Me.Text2.Text = "00"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(77, 24)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(8, 17)
        Me.Label16.TabIndex = 75
        Me.Label16.Text = ":"
        '
        'Text7
        '
        Me.Text7.Location = New System.Drawing.Point(87, 21)
        Me.Text7.Name = "Text7"
        Me.Text7.Size = New System.Drawing.Size(25, 20)
        Me.Text7.TabIndex = 76
        Me.Text7.Text = "00"
        '
        'ImgChk1
        '
        Me.ImgChk1.Location = New System.Drawing.Point(120, 25)
        Me.ImgChk1.Name = "ImgChk1"
        Me.ImgChk1.BackColor = System.Drawing.Color.Black
        Me.ImgChk1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgChk1.Size = New System.Drawing.Size(13, 13)
        Me.ImgChk1.TabIndex = 77
        Me.ImgChk1.Visible = False
        '
        'ImgUnChk1
        '
        Me.ImgUnChk1.Location = New System.Drawing.Point(120, 25)
        Me.ImgUnChk1.Name = "ImgUnChk1"
        Me.ImgUnChk1.BackColor = System.Drawing.Color.White
        Me.ImgUnChk1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgUnChk1.Size = New System.Drawing.Size(13, 13)
        Me.ImgUnChk1.TabIndex = 78
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(136, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(25, 17)
        Me.Label15.TabIndex = 79
        Me.Label15.Text = "AM"
        '
        'ImgChk2
        '
        Me.ImgChk2.Location = New System.Drawing.Point(165, 25)
        Me.ImgChk2.Name = "ImgChk2"
        Me.ImgChk2.BackColor = System.Drawing.Color.Black
        Me.ImgChk2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgChk2.Size = New System.Drawing.Size(13, 13)
        Me.ImgChk2.TabIndex = 80
        Me.ImgChk2.Visible = False
        '
        'ImgUnChk2
        '
        Me.ImgUnChk2.Location = New System.Drawing.Point(165, 25)
        Me.ImgUnChk2.Name = "ImgUnChk2"
        Me.ImgUnChk2.BackColor = System.Drawing.Color.White
        Me.ImgUnChk2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgUnChk2.Size = New System.Drawing.Size(13, 13)
        Me.ImgUnChk2.TabIndex = 81
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(181, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(25, 17)
        Me.Label13.TabIndex = 82
        Me.Label13.Text = "PM"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(10, 50)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(40, 17)
        Me.Label14.TabIndex = 83
        Me.Label14.Text = "To"
        '
        'Text9
        '
        Me.Text9.Location = New System.Drawing.Point(50, 47)
        Me.Text9.Name = "Text9"
        Me.Text9.Size = New System.Drawing.Size(25, 20)
        Me.Text9.TabIndex = 84
        Me.Text9.Text = "00"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(77, 50)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(8, 17)
        Me.Label19.TabIndex = 85
        Me.Label19.Text = ":"
        '
        'Text8
        '
        Me.Text8.Location = New System.Drawing.Point(87, 47)
        Me.Text8.Name = "Text8"
        Me.Text8.Size = New System.Drawing.Size(25, 20)
        Me.Text8.TabIndex = 86
        Me.Text8.Text = "00"
        '
        'ImgChk3
        '
        Me.ImgChk3.Location = New System.Drawing.Point(120, 51)
        Me.ImgChk3.Name = "ImgChk3"
        Me.ImgChk3.BackColor = System.Drawing.Color.Black
        Me.ImgChk3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgChk3.Size = New System.Drawing.Size(13, 13)
        Me.ImgChk3.TabIndex = 87
        Me.ImgChk3.Visible = False
        '
        'ImgUnChk3
        '
        Me.ImgUnChk3.Location = New System.Drawing.Point(120, 51)
        Me.ImgUnChk3.Name = "ImgUnChk3"
        Me.ImgUnChk3.BackColor = System.Drawing.Color.White
        Me.ImgUnChk3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgUnChk3.Size = New System.Drawing.Size(13, 13)
        Me.ImgUnChk3.TabIndex = 88
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(136, 50)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(25, 17)
        Me.Label25.TabIndex = 89
        Me.Label25.Text = "AM"
        '
        'ImgChk4
        '
        Me.ImgChk4.Location = New System.Drawing.Point(165, 51)
        Me.ImgChk4.Name = "ImgChk4"
        Me.ImgChk4.BackColor = System.Drawing.Color.Black
        Me.ImgChk4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgChk4.Size = New System.Drawing.Size(13, 13)
        Me.ImgChk4.TabIndex = 90
        Me.ImgChk4.Visible = False
        '
        'ImgUnChk4
        '
        Me.ImgUnChk4.Location = New System.Drawing.Point(165, 51)
        Me.ImgUnChk4.Name = "ImgUnChk4"
        Me.ImgUnChk4.BackColor = System.Drawing.Color.White
        Me.ImgUnChk4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgUnChk4.Size = New System.Drawing.Size(13, 13)
        Me.ImgUnChk4.TabIndex = 91
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(181, 50)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(25, 17)
        Me.Label28.TabIndex = 92
        Me.Label28.Text = "PM"
        '
        'Command2
        '
        Me.Command2.Location = New System.Drawing.Point(290, 20)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(65, 23)
        Me.Command2.TabIndex = 93
        Me.Command2.Text = "Add"
        Me.Command2.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(10, 76)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(100, 17)
        Me.Label29.TabIndex = 94
        Me.Label29.Text = "Sale hours:"
        '
        'List3
        '
        Me.List3.Location = New System.Drawing.Point(10, 94)
        Me.List3.Name = "List3"
        Me.List3.FormattingEnabled = True
        Me.List3.Size = New System.Drawing.Size(275, 43)
        Me.List3.TabIndex = 95
        '
        'Command3
        '
        Me.Command3.Location = New System.Drawing.Point(290, 94)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(65, 23)
        Me.Command3.TabIndex = 96
        Me.Command3.Text = "Remove"
        Me.Command3.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(12, 502)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(100, 35)
        Me.Button18.TabIndex = 97
        Me.Button18.Text = "Save"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(12, 502)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(100, 35)
        Me.Button21.TabIndex = 98
        Me.Button21.Text = "Save Changes"
        Me.Button21.UseVisualStyleBackColor = True
        Me.Button21.Visible = False
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(118, 502)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(100, 35)
        Me.Button17.TabIndex = 99
        Me.Button17.Text = "Delete Sale"
        Me.Button17.UseVisualStyleBackColor = True
        Me.Button17.Visible = False
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(224, 502)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(100, 35)
        Me.Button20.TabIndex = 100
        Me.Button20.Text = "New Sale"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(650, 502)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(100, 35)
        Me.Button19.TabIndex = 101
        Me.Button19.Text = "Close"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'MonthView1
        '
        Me.MonthView1.Location = New System.Drawing.Point(435, 50)
        Me.MonthView1.Name = "MonthView1"
        Me.MonthView1.Size = New System.Drawing.Size(227, 162)
        Me.MonthView1.TabIndex = 102
        Me.MonthView1.Visible = False
        '
        'MonthView2
        '
        Me.MonthView2.Location = New System.Drawing.Point(520, 50)
        Me.MonthView2.Name = "MonthView2"
        Me.MonthView2.Size = New System.Drawing.Size(227, 162)
        Me.MonthView2.TabIndex = 103
        Me.MonthView2.Visible = False
        '
        'Sales
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(762, 547)
        Me.Controls.Add(Me.MonthView2)
        Me.Controls.Add(Me.MonthView1)
        Me.Controls.Add(Me.Button19)
        Me.Controls.Add(Me.Button20)
        Me.Controls.Add(Me.Button17)
        Me.Controls.Add(Me.Button21)
        Me.Controls.Add(Me.Button18)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame6)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "Sales"
        Me.Text = "Automated Sales"
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        CType(Me.ImgOpt1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnOpt1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgOpt2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnOpt2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgOpt3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnOpt3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgOpt4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnOpt4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgOpt5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnOpt5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgChk5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnChk5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgChk6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnChk6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgChk7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnChk7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgChk8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnChk8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgChk9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnChk9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgChk10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnChk10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgChk11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnChk11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgChk1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnChk1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgChk2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnChk2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgChk3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnChk3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgChk4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnChk4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    ''' <summary>
    ''' WithEvents fields rewire their Handles-clause handlers whenever a new control is assigned,
    ''' so replacing a control here at run time keeps its event handlers working. Friend access lets
    ''' other code in the same assembly reach these controls directly.
    ''' </summary>
    Friend WithEvents Button18 As System.Windows.Forms.Button
    ''' <summary>
    ''' The Delete Sale button starts hidden.
    ''' </summary>
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Each option is drawn as two 13x13 PictureBoxes stacked at one spot: the black one marks the
    ''' chosen option and the white one an unchosen one. Only one of each pair should be visible at
    ''' a time. At start option 1 shows black and options 2 to 5 show white.
    ''' </summary>
    Friend WithEvents ImgOpt1 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgOpt2 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgOpt3 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' This is the "% off" caption for the TextBox2 field of option 3. That field starts at "0".
    ''' </summary>
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' Option 4 reads "Buy [TextBox3] get one [Text10] % off", and both fields start at "0".
    ''' </summary>
    Friend WithEvents ImgOpt4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' Option 5 applies the TextBox1 percentage, starting at "0", to every item.
    ''' </summary>
    Friend WithEvents ImgOpt5 As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    ''' <summary>
    ''' This group holds two rows, each with a combo box, an Add button and an Add All button. Under
    ''' each row sits a list with a Remove button: List4 holds classes and List5 holds items or
    ''' services.
    ''' </summary>
    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents Command7 As System.Windows.Forms.Button
    Friend WithEvents Command5 As System.Windows.Forms.Button
    ''' <summary>
    ''' Command4 and Command5 work on Combo1 and List4; Command6 and Command7 work on Combo3 and
    ''' List5.
    ''' </summary>
    Friend WithEvents Command4 As System.Windows.Forms.Button
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    ''' <summary>
    ''' The From time is Text2:Text7 with AM/PM boxes ImgChk1/ImgChk2, and the To time is
    ''' Text9:Text8 with ImgChk3/ImgChk4. All four boxes start white.
    ''' </summary>
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' ImgChk5 through ImgChk11 map to Monday through Sunday in layout order. Every day starts
    ''' unchecked.
    ''' </summary>
    Friend WithEvents Frame5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Frame6 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' These two calendars are where the period is picked. Each keeps its own selection, so code
    ''' reading a range from both must not assume one limits the other.
    ''' </summary>
    Friend WithEvents MonthView2 As System.Windows.Forms.MonthCalendar
    ''' <summary>
    ''' Both calendars start hidden and overlap the Dates and Days groups. MonthView2 was added to
    ''' the form's Controls first, so it sits in front of MonthView1 and of the groups.
    ''' </summary>
    Friend WithEvents MonthView1 As System.Windows.Forms.MonthCalendar
    ''' <summary>
    ''' Save Changes shares the exact location of Save and starts hidden, so showing one and hiding
    ''' the other swaps them in place.
    ''' </summary>
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button

    ''' <summary>
    ''' A Dim at class level is Private and starts as False. It lives as long as the form instance,
    ''' so any value set in one handler is still there in the next until reset.
    ''' </summary>
    Dim found As Boolean
End Class
