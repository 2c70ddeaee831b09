<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form22
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Label3 = New System.Windows.Forms.Label
        Me.Text1 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Text3 = New System.Windows.Forms.TextBox
        Me.MonthView1 = New System.Windows.Forms.MonthCalendar
        Me.ImgOpt1 = New System.Windows.Forms.PictureBox
        Me.ImgUnOpt1 = New System.Windows.Forms.PictureBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.ImgOpt2 = New System.Windows.Forms.PictureBox
        Me.ImgUnOpt2 = New System.Windows.Forms.PictureBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.ImgOpt3 = New System.Windows.Forms.PictureBox
        Me.ImgUnOpt3 = New System.Windows.Forms.PictureBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.ImgOpt4 = New System.Windows.Forms.PictureBox
        Me.ImgUnOpt4 = New System.Windows.Forms.PictureBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.ImgOpt5 = New System.Windows.Forms.PictureBox
        Me.ImgUnOpt5 = New System.Windows.Forms.PictureBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Combo1 = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Text2 = New System.Windows.Forms.TextBox
        Me.Text7 = New System.Windows.Forms.TextBox
        Me.ImgChk1 = New System.Windows.Forms.PictureBox
        Me.ImgUnChk1 = New System.Windows.Forms.PictureBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.ImgChk2 = New System.Windows.Forms.PictureBox
        Me.ImgUnChk2 = New System.Windows.Forms.PictureBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Text9 = New System.Windows.Forms.TextBox
        Me.Text8 = New System.Windows.Forms.TextBox
        Me.ImgChk3 = New System.Windows.Forms.PictureBox
        Me.ImgUnChk3 = New System.Windows.Forms.PictureBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.ImgChk4 = New System.Windows.Forms.PictureBox
        Me.ImgUnChk4 = New System.Windows.Forms.PictureBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Text4 = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Text6 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Text5 = New System.Windows.Forms.TextBox
        Me.Text11 = New System.Windows.Forms.TextBox
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.Button17 = New System.Windows.Forms.Button
        Me.Button21 = New System.Windows.Forms.Button
        Me.Button20 = New System.Windows.Forms.Button
        Me.Button18 = New System.Windows.Forms.Button
        Me.Button22 = New System.Windows.Forms.Button
        Me.Button19 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button23 = New System.Windows.Forms.Button
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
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
        CType(Me.ImgChk1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnChk1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgChk2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnChk2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgChk3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnChk3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgChk4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnChk4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.Location = New System.Drawing.Point(0, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 20)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Date:"
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(68, 8)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(90, 20)
        Me.Text1.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(164, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Today"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Visible = False
        Me.Label8.Location = New System.Drawing.Point(0, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 20)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "To date:"
        '
        'Text3
        '
        Me.Text3.Visible = False
        Me.Text3.Location = New System.Drawing.Point(68, 32)
        Me.Text3.Name = "Text3"
        Me.Text3.Size = New System.Drawing.Size(90, 20)
        Me.Text3.TabIndex = 4
        '
        'MonthView1
        '
        Me.MonthView1.Location = New System.Drawing.Point(8, 58)
        Me.MonthView1.Name = "MonthView1"
        Me.MonthView1.TabIndex = 5
        '
        'ImgOpt1
        '
        Me.ImgOpt1.BackColor = System.Drawing.Color.SteelBlue
        Me.ImgOpt1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgOpt1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgOpt1.Location = New System.Drawing.Point(8, 230)
        Me.ImgOpt1.Name = "ImgOpt1"
        Me.ImgOpt1.Size = New System.Drawing.Size(16, 16)
        Me.ImgOpt1.TabIndex = 6
        Me.ImgOpt1.TabStop = False
        '
        'ImgUnOpt1
        '
        Me.ImgUnOpt1.BackColor = System.Drawing.Color.White
        Me.ImgUnOpt1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgUnOpt1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgUnOpt1.Location = New System.Drawing.Point(8, 230)
        Me.ImgUnOpt1.Name = "ImgUnOpt1"
        Me.ImgUnOpt1.Size = New System.Drawing.Size(16, 16)
        Me.ImgUnOpt1.TabIndex = 7
        Me.ImgUnOpt1.TabStop = False
        Me.ImgUnOpt1.Visible = False
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Location = New System.Drawing.Point(26, 228)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 20)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Day"
        '
        'ImgOpt2
        '
        Me.ImgOpt2.BackColor = System.Drawing.Color.SteelBlue
        Me.ImgOpt2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgOpt2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgOpt2.Location = New System.Drawing.Point(84, 230)
        Me.ImgOpt2.Name = "ImgOpt2"
        Me.ImgOpt2.Size = New System.Drawing.Size(16, 16)
        Me.ImgOpt2.TabIndex = 9
        Me.ImgOpt2.TabStop = False
        Me.ImgOpt2.Visible = False
        '
        'ImgUnOpt2
        '
        Me.ImgUnOpt2.BackColor = System.Drawing.Color.White
        Me.ImgUnOpt2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgUnOpt2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgUnOpt2.Location = New System.Drawing.Point(84, 230)
        Me.ImgUnOpt2.Name = "ImgUnOpt2"
        Me.ImgUnOpt2.Size = New System.Drawing.Size(16, 16)
        Me.ImgUnOpt2.TabIndex = 10
        Me.ImgUnOpt2.TabStop = False
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Location = New System.Drawing.Point(102, 228)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 20)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Week"
        '
        'ImgOpt3
        '
        Me.ImgOpt3.BackColor = System.Drawing.Color.SteelBlue
        Me.ImgOpt3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgOpt3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgOpt3.Location = New System.Drawing.Point(160, 230)
        Me.ImgOpt3.Name = "ImgOpt3"
        Me.ImgOpt3.Size = New System.Drawing.Size(16, 16)
        Me.ImgOpt3.TabIndex = 12
        Me.ImgOpt3.TabStop = False
        Me.ImgOpt3.Visible = False
        '
        'ImgUnOpt3
        '
        Me.ImgUnOpt3.BackColor = System.Drawing.Color.White
        Me.ImgUnOpt3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgUnOpt3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgUnOpt3.Location = New System.Drawing.Point(160, 230)
        Me.ImgUnOpt3.Name = "ImgUnOpt3"
        Me.ImgUnOpt3.Size = New System.Drawing.Size(16, 16)
        Me.ImgUnOpt3.TabIndex = 13
        Me.ImgUnOpt3.TabStop = False
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Location = New System.Drawing.Point(178, 228)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 20)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Month"
        '
        'ImgOpt4
        '
        Me.ImgOpt4.BackColor = System.Drawing.Color.SteelBlue
        Me.ImgOpt4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgOpt4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgOpt4.Location = New System.Drawing.Point(8, 254)
        Me.ImgOpt4.Name = "ImgOpt4"
        Me.ImgOpt4.Size = New System.Drawing.Size(16, 16)
        Me.ImgOpt4.TabIndex = 15
        Me.ImgOpt4.TabStop = False
        '
        'ImgUnOpt4
        '
        Me.ImgUnOpt4.BackColor = System.Drawing.Color.White
        Me.ImgUnOpt4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgUnOpt4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgUnOpt4.Location = New System.Drawing.Point(8, 254)
        Me.ImgUnOpt4.Name = "ImgUnOpt4"
        Me.ImgUnOpt4.Size = New System.Drawing.Size(16, 16)
        Me.ImgUnOpt4.TabIndex = 16
        Me.ImgUnOpt4.TabStop = False
        Me.ImgUnOpt4.Visible = False
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Location = New System.Drawing.Point(26, 252)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(110, 20)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "All employees"
        '
        'ImgOpt5
        '
        Me.ImgOpt5.BackColor = System.Drawing.Color.SteelBlue
        Me.ImgOpt5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgOpt5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgOpt5.Location = New System.Drawing.Point(140, 254)
        Me.ImgOpt5.Name = "ImgOpt5"
        Me.ImgOpt5.Size = New System.Drawing.Size(16, 16)
        Me.ImgOpt5.TabIndex = 18
        Me.ImgOpt5.TabStop = False
        Me.ImgOpt5.Visible = False
        '
        'ImgUnOpt5
        '
        Me.ImgUnOpt5.BackColor = System.Drawing.Color.White
        Me.ImgUnOpt5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgUnOpt5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgUnOpt5.Location = New System.Drawing.Point(140, 254)
        Me.ImgUnOpt5.Name = "ImgUnOpt5"
        Me.ImgUnOpt5.Size = New System.Drawing.Size(16, 16)
        Me.ImgUnOpt5.TabIndex = 19
        Me.ImgUnOpt5.TabStop = False
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.Location = New System.Drawing.Point(158, 252)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(140, 20)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "Selected employee"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label10.Location = New System.Drawing.Point(0, 280)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(76, 20)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "Employee:"
        '
        'Combo1
        '
        Me.Combo1.FormattingEnabled = True
        Me.Combo1.Location = New System.Drawing.Point(80, 280)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(220, 21)
        Me.Combo1.TabIndex = 22
        Me.Combo1.Text = "Select Employee"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label11.Location = New System.Drawing.Point(0, 308)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(76, 20)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "Start time:"
        '
        'Text2
        '
        Me.Text2.MaxLength = 2
        Me.Text2.Location = New System.Drawing.Point(80, 308)
        Me.Text2.Name = "Text2"
        Me.Text2.Size = New System.Drawing.Size(28, 20)
        Me.Text2.TabIndex = 24
        Me.Text2.Text = "00"
        '
        'Text7
        '
        Me.Text7.MaxLength = 2
        Me.Text7.Location = New System.Drawing.Point(112, 308)
        Me.Text7.Name = "Text7"
        Me.Text7.Size = New System.Drawing.Size(28, 20)
        Me.Text7.TabIndex = 25
        Me.Text7.Text = "00"
        '
        'ImgChk1
        '
        Me.ImgChk1.BackColor = System.Drawing.Color.SteelBlue
        Me.ImgChk1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgChk1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgChk1.Location = New System.Drawing.Point(150, 310)
        Me.ImgChk1.Name = "ImgChk1"
        Me.ImgChk1.Size = New System.Drawing.Size(16, 16)
        Me.ImgChk1.TabIndex = 26
        Me.ImgChk1.TabStop = False
        Me.ImgChk1.Visible = False
        '
        'ImgUnChk1
        '
        Me.ImgUnChk1.BackColor = System.Drawing.Color.White
        Me.ImgUnChk1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgUnChk1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgUnChk1.Location = New System.Drawing.Point(150, 310)
        Me.ImgUnChk1.Name = "ImgUnChk1"
        Me.ImgUnChk1.Size = New System.Drawing.Size(16, 16)
        Me.ImgUnChk1.TabIndex = 27
        Me.ImgUnChk1.TabStop = False
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label12.Location = New System.Drawing.Point(168, 308)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(28, 20)
        Me.Label12.TabIndex = 28
        Me.Label12.Text = "AM"
        '
        'ImgChk2
        '
        Me.ImgChk2.BackColor = System.Drawing.Color.SteelBlue
        Me.ImgChk2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgChk2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgChk2.Location = New System.Drawing.Point(204, 310)
        Me.ImgChk2.Name = "ImgChk2"
        Me.ImgChk2.Size = New System.Drawing.Size(16, 16)
        Me.ImgChk2.TabIndex = 29
        Me.ImgChk2.TabStop = False
        Me.ImgChk2.Visible = False
        '
        'ImgUnChk2
        '
        Me.ImgUnChk2.BackColor = System.Drawing.Color.White
        Me.ImgUnChk2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgUnChk2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgUnChk2.Location = New System.Drawing.Point(204, 310)
        Me.ImgUnChk2.Name = "ImgUnChk2"
        Me.ImgUnChk2.Size = New System.Drawing.Size(16, 16)
        Me.ImgUnChk2.TabIndex = 30
        Me.ImgUnChk2.TabStop = False
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label13.Location = New System.Drawing.Point(222, 308)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(28, 20)
        Me.Label13.TabIndex = 31
        Me.Label13.Text = "PM"
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label14.Location = New System.Drawing.Point(0, 334)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(76, 20)
        Me.Label14.TabIndex = 32
        Me.Label14.Text = "End time:"
        '
        'Text9
        '
        Me.Text9.MaxLength = 2
        Me.Text9.Location = New System.Drawing.Point(80, 334)
        Me.Text9.Name = "Text9"
        Me.Text9.Size = New System.Drawing.Size(28, 20)
        Me.Text9.TabIndex = 33
        Me.Text9.Text = "00"
        '
        'Text8
        '
        Me.Text8.MaxLength = 2
        Me.Text8.Location = New System.Drawing.Point(112, 334)
        Me.Text8.Name = "Text8"
        Me.Text8.Size = New System.Drawing.Size(28, 20)
        Me.Text8.TabIndex = 34
        Me.Text8.Text = "00"
        '
        'ImgChk3
        '
        Me.ImgChk3.BackColor = System.Drawing.Color.SteelBlue
        Me.ImgChk3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgChk3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgChk3.Location = New System.Drawing.Point(150, 336)
        Me.ImgChk3.Name = "ImgChk3"
        Me.ImgChk3.Size = New System.Drawing.Size(16, 16)
        Me.ImgChk3.TabIndex = 35
        Me.ImgChk3.TabStop = False
        Me.ImgChk3.Visible = False
        '
        'ImgUnChk3
        '
        Me.ImgUnChk3.BackColor = System.Drawing.Color.White
        Me.ImgUnChk3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgUnChk3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgUnChk3.Location = New System.Drawing.Point(150, 336)
        Me.ImgUnChk3.Name = "ImgUnChk3"
        Me.ImgUnChk3.Size = New System.Drawing.Size(16, 16)
        Me.ImgUnChk3.TabIndex = 36
        Me.ImgUnChk3.TabStop = False
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label15.Location = New System.Drawing.Point(168, 334)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(28, 20)
        Me.Label15.TabIndex = 37
        Me.Label15.Text = "AM"
        '
        'ImgChk4
        '
        Me.ImgChk4.BackColor = System.Drawing.Color.SteelBlue
        Me.ImgChk4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgChk4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgChk4.Location = New System.Drawing.Point(204, 336)
        Me.ImgChk4.Name = "ImgChk4"
        Me.ImgChk4.Size = New System.Drawing.Size(16, 16)
        Me.ImgChk4.TabIndex = 38
        Me.ImgChk4.TabStop = False
        Me.ImgChk4.Visible = False
        '
        'ImgUnChk4
        '
        Me.ImgUnChk4.BackColor = System.Drawing.Color.White
        Me.ImgUnChk4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgUnChk4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgUnChk4.Location = New System.Drawing.Point(204, 336)
        Me.ImgUnChk4.Name = "ImgUnChk4"
        Me.ImgUnChk4.Size = New System.Drawing.Size(16, 16)
        Me.ImgUnChk4.TabIndex = 39
        Me.ImgUnChk4.TabStop = False
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label16.Location = New System.Drawing.Point(222, 334)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(28, 20)
        Me.Label16.TabIndex = 40
        Me.Label16.Text = "PM"
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label17.Location = New System.Drawing.Point(0, 362)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(76, 20)
        Me.Label17.TabIndex = 41
        Me.Label17.Text = "Customer:"
        '
        'Text4
        '
        Me.Text4.Location = New System.Drawing.Point(80, 362)
        Me.Text4.Name = "Text4"
        Me.Text4.Size = New System.Drawing.Size(220, 20)
        Me.Text4.TabIndex = 42
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label19.Location = New System.Drawing.Point(0, 388)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(76, 20)
        Me.Label19.TabIndex = 43
        Me.Label19.Text = "Phone:"
        '
        'Text6
        '
        Me.Text6.Location = New System.Drawing.Point(80, 388)
        Me.Text6.Name = "Text6"
        Me.Text6.Size = New System.Drawing.Size(220, 20)
        Me.Text6.TabIndex = 44
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label20.Location = New System.Drawing.Point(0, 414)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(76, 20)
        Me.Label20.TabIndex = 45
        Me.Label20.Text = "Comments:"
        '
        'Text5
        '
        Me.Text5.Multiline = True
        Me.Text5.Location = New System.Drawing.Point(80, 414)
        Me.Text5.Name = "Text5"
        Me.Text5.Size = New System.Drawing.Size(220, 60)
        Me.Text5.TabIndex = 46
        '
        'Text11
        '
        Me.Text11.Visible = False
        Me.Text11.Location = New System.Drawing.Point(80, 480)
        Me.Text11.Name = "Text11"
        Me.Text11.Size = New System.Drawing.Size(220, 20)
        Me.Text11.TabIndex = 47
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.Location = New System.Drawing.Point(310, 8)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(682, 590)
        Me.DataGridView1.TabIndex = 48
        '
        'Button17
        '
        Me.Button17.BackColor = System.Drawing.Color.SteelBlue
        Me.Button17.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button17.FlatAppearance.BorderSize = 0
        Me.Button17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button17.ForeColor = System.Drawing.Color.White
        Me.Button17.UseVisualStyleBackColor = False
        Me.Button17.Location = New System.Drawing.Point(8, 606)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(90, 60)
        Me.Button17.TabIndex = 49
        Me.Button17.Text = "Add Appointment"
        '
        'Button21
        '
        Me.Button21.BackColor = System.Drawing.Color.SteelBlue
        Me.Button21.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button21.FlatAppearance.BorderSize = 0
        Me.Button21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button21.ForeColor = System.Drawing.Color.White
        Me.Button21.UseVisualStyleBackColor = False
        Me.Button21.Location = New System.Drawing.Point(105, 606)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(90, 60)
        Me.Button21.TabIndex = 50
        Me.Button21.Text = "Delete Appointment"
        '
        'Button20
        '
        Me.Button20.BackColor = System.Drawing.Color.SteelBlue
        Me.Button20.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button20.FlatAppearance.BorderSize = 0
        Me.Button20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button20.ForeColor = System.Drawing.Color.White
        Me.Button20.UseVisualStyleBackColor = False
        Me.Button20.Location = New System.Drawing.Point(202, 606)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(90, 60)
        Me.Button20.TabIndex = 51
        Me.Button20.Text = "Clear"
        '
        'Button18
        '
        Me.Button18.BackColor = System.Drawing.Color.SteelBlue
        Me.Button18.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button18.FlatAppearance.BorderSize = 0
        Me.Button18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button18.ForeColor = System.Drawing.Color.White
        Me.Button18.UseVisualStyleBackColor = False
        Me.Button18.Location = New System.Drawing.Point(299, 606)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(90, 60)
        Me.Button18.TabIndex = 52
        Me.Button18.Text = "Refresh"
        '
        'Button22
        '
        Me.Button22.BackColor = System.Drawing.Color.SteelBlue
        Me.Button22.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button22.FlatAppearance.BorderSize = 0
        Me.Button22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button22.ForeColor = System.Drawing.Color.White
        Me.Button22.UseVisualStyleBackColor = False
        Me.Button22.Location = New System.Drawing.Point(396, 606)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(90, 60)
        Me.Button22.TabIndex = 53
        Me.Button22.Text = "Customer Info"
        '
        'Button19
        '
        Me.Button19.BackColor = System.Drawing.Color.SteelBlue
        Me.Button19.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button19.FlatAppearance.BorderSize = 0
        Me.Button19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button19.ForeColor = System.Drawing.Color.White
        Me.Button19.UseVisualStyleBackColor = False
        Me.Button19.Location = New System.Drawing.Point(493, 606)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(90, 60)
        Me.Button19.TabIndex = 54
        Me.Button19.Text = "Print"
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.SteelBlue
        Me.Button3.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.White
        Me.Button3.UseVisualStyleBackColor = False
        Me.Button3.Location = New System.Drawing.Point(590, 606)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(90, 60)
        Me.Button3.TabIndex = 55
        Me.Button3.Text = "Export to Excel"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.SteelBlue
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Location = New System.Drawing.Point(687, 606)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(90, 60)
        Me.Button1.TabIndex = 56
        Me.Button1.Text = "Appointment Hours"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.SteelBlue
        Me.Button2.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button2.Location = New System.Drawing.Point(784, 606)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(90, 60)
        Me.Button2.TabIndex = 57
        Me.Button2.Text = "Keyboard"
        '
        'Button23
        '
        Me.Button23.BackColor = System.Drawing.Color.SteelBlue
        Me.Button23.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button23.FlatAppearance.BorderSize = 0
        Me.Button23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button23.ForeColor = System.Drawing.Color.White
        Me.Button23.UseVisualStyleBackColor = False
        Me.Button23.Location = New System.Drawing.Point(881, 606)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(90, 60)
        Me.Button23.TabIndex = 58
        Me.Button23.Text = "Main Menu"
        '
        'Form22
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1000, 674)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Text3)
        Me.Controls.Add(Me.MonthView1)
        Me.Controls.Add(Me.ImgOpt1)
        Me.Controls.Add(Me.ImgUnOpt1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ImgOpt2)
        Me.Controls.Add(Me.ImgUnOpt2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ImgOpt3)
        Me.Controls.Add(Me.ImgUnOpt3)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ImgOpt4)
        Me.Controls.Add(Me.ImgUnOpt4)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ImgOpt5)
        Me.Controls.Add(Me.ImgUnOpt5)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Combo1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me.Text7)
        Me.Controls.Add(Me.ImgChk1)
        Me.Controls.Add(Me.ImgUnChk1)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.ImgChk2)
        Me.Controls.Add(Me.ImgUnChk2)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Text9)
        Me.Controls.Add(Me.Text8)
        Me.Controls.Add(Me.ImgChk3)
        Me.Controls.Add(Me.ImgUnChk3)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.ImgChk4)
        Me.Controls.Add(Me.ImgUnChk4)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Text4)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Text6)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Text5)
        Me.Controls.Add(Me.Text11)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Button17)
        Me.Controls.Add(Me.Button21)
        Me.Controls.Add(Me.Button20)
        Me.Controls.Add(Me.Button18)
        Me.Controls.Add(Me.Button22)
        Me.Controls.Add(Me.Button19)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button23)
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form22"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Appointments"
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
        CType(Me.ImgChk1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnChk1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgChk2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnChk2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgChk3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnChk3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgChk4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnChk4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
End Class
