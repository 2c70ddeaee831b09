<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form21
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
        Me.ImgOpt1 = New System.Windows.Forms.PictureBox
        Me.ImgUnOpt1 = New System.Windows.Forms.PictureBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ImgOpt2 = New System.Windows.Forms.PictureBox
        Me.ImgUnOpt2 = New System.Windows.Forms.PictureBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Text4 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Text1 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Text12 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Text2 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Text9 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Text8 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Text13 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Text14 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Text15 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Text16 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Text3 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Text5 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Text7 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.Label15 = New System.Windows.Forms.Label
        Me.Combo1 = New System.Windows.Forms.ComboBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Label16 = New System.Windows.Forms.Label
        Me.Text6 = New System.Windows.Forms.TextBox
        Me.Text10 = New System.Windows.Forms.TextBox
        Me.Text11 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Text17 = New System.Windows.Forms.TextBox
        Me.Button7 = New System.Windows.Forms.Button
        Me.ImgChk1 = New System.Windows.Forms.PictureBox
        Me.ImgUnChk1 = New System.Windows.Forms.PictureBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Image1 = New System.Windows.Forms.PictureBox
        Me.Button18 = New System.Windows.Forms.Button
        Me.Button19 = New System.Windows.Forms.Button
        Me.Button21 = New System.Windows.Forms.Button
        Me.Button20 = New System.Windows.Forms.Button
        Me.Button22 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button17 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        CType(Me.ImgOpt1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnOpt1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgOpt2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnOpt2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgChk1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnChk1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImgOpt1
        '
        Me.ImgOpt1.BackColor = System.Drawing.Color.SteelBlue
        Me.ImgOpt1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgOpt1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgOpt1.Location = New System.Drawing.Point(100, 12)
        Me.ImgOpt1.Name = "ImgOpt1"
        Me.ImgOpt1.Size = New System.Drawing.Size(16, 16)
        Me.ImgOpt1.TabIndex = 0
        Me.ImgOpt1.TabStop = False
        '
        'ImgUnOpt1
        '
        Me.ImgUnOpt1.BackColor = System.Drawing.Color.White
        Me.ImgUnOpt1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgUnOpt1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgUnOpt1.Location = New System.Drawing.Point(100, 12)
        Me.ImgUnOpt1.Name = "ImgUnOpt1"
        Me.ImgUnOpt1.Size = New System.Drawing.Size(16, 16)
        Me.ImgUnOpt1.TabIndex = 1
        Me.ImgUnOpt1.TabStop = False
        Me.ImgUnOpt1.Visible = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Location = New System.Drawing.Point(120, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 20)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Person"
        '
        'ImgOpt2
        '
        Me.ImgOpt2.BackColor = System.Drawing.Color.SteelBlue
        Me.ImgOpt2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgOpt2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgOpt2.Location = New System.Drawing.Point(190, 12)
        Me.ImgOpt2.Name = "ImgOpt2"
        Me.ImgOpt2.Size = New System.Drawing.Size(16, 16)
        Me.ImgOpt2.TabIndex = 3
        Me.ImgOpt2.TabStop = False
        Me.ImgOpt2.Visible = False
        '
        'ImgUnOpt2
        '
        Me.ImgUnOpt2.BackColor = System.Drawing.Color.White
        Me.ImgUnOpt2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgUnOpt2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgUnOpt2.Location = New System.Drawing.Point(190, 12)
        Me.ImgUnOpt2.Name = "ImgUnOpt2"
        Me.ImgUnOpt2.Size = New System.Drawing.Size(16, 16)
        Me.ImgUnOpt2.TabIndex = 4
        Me.ImgUnOpt2.TabStop = False
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Location = New System.Drawing.Point(210, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 20)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Business"
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label19.Location = New System.Drawing.Point(304, 10)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(92, 20)
        Me.Label19.TabIndex = 6
        Me.Label19.Text = "Customer #:"
        '
        'Text4
        '
        Me.Text4.ReadOnly = True
        Me.Text4.Location = New System.Drawing.Point(400, 10)
        Me.Text4.Name = "Text4"
        Me.Text4.Size = New System.Drawing.Size(80, 20)
        Me.Text4.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Location = New System.Drawing.Point(0, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 20)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "First Name:"
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(96, 40)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(120, 20)
        Me.Text1.TabIndex = 9
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label14.Location = New System.Drawing.Point(218, 40)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(40, 20)
        Me.Label14.TabIndex = 10
        Me.Label14.Text = "M.I.:"
        '
        'Text12
        '
        Me.Text12.Location = New System.Drawing.Point(260, 40)
        Me.Text12.Name = "Text12"
        Me.Text12.Size = New System.Drawing.Size(30, 20)
        Me.Text12.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Location = New System.Drawing.Point(304, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 20)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Last Name:"
        '
        'Text2
        '
        Me.Text2.Location = New System.Drawing.Point(400, 40)
        Me.Text2.Name = "Text2"
        Me.Text2.Size = New System.Drawing.Size(153, 20)
        Me.Text2.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Location = New System.Drawing.Point(0, 68)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(92, 20)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Address:"
        '
        'Text9
        '
        Me.Text9.Location = New System.Drawing.Point(96, 68)
        Me.Text9.Name = "Text9"
        Me.Text9.Size = New System.Drawing.Size(457, 20)
        Me.Text9.TabIndex = 15
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label6.Location = New System.Drawing.Point(0, 96)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(92, 20)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "City:"
        '
        'Text8
        '
        Me.Text8.Location = New System.Drawing.Point(96, 96)
        Me.Text8.Name = "Text8"
        Me.Text8.Size = New System.Drawing.Size(150, 20)
        Me.Text8.TabIndex = 17
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label7.Location = New System.Drawing.Point(250, 96)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 20)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "State:"
        '
        'Text13
        '
        Me.Text13.Location = New System.Drawing.Point(304, 96)
        Me.Text13.Name = "Text13"
        Me.Text13.Size = New System.Drawing.Size(70, 20)
        Me.Text13.TabIndex = 19
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Location = New System.Drawing.Point(378, 96)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 20)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "Zip:"
        '
        'Text14
        '
        Me.Text14.Location = New System.Drawing.Point(420, 96)
        Me.Text14.Name = "Text14"
        Me.Text14.Size = New System.Drawing.Size(133, 20)
        Me.Text14.TabIndex = 21
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label9.Location = New System.Drawing.Point(0, 124)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(92, 20)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "Country:"
        '
        'Text15
        '
        Me.Text15.Location = New System.Drawing.Point(96, 124)
        Me.Text15.Name = "Text15"
        Me.Text15.Size = New System.Drawing.Size(150, 20)
        Me.Text15.TabIndex = 23
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label18.Location = New System.Drawing.Point(304, 124)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(92, 20)
        Me.Label18.TabIndex = 24
        Me.Label18.Text = "Birthday:"
        '
        'Text16
        '
        Me.Text16.Location = New System.Drawing.Point(400, 124)
        Me.Text16.Name = "Text16"
        Me.Text16.Size = New System.Drawing.Size(153, 20)
        Me.Text16.TabIndex = 25
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label10.Location = New System.Drawing.Point(0, 152)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(92, 20)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "Home Phone:"
        '
        'Text3
        '
        Me.Text3.Location = New System.Drawing.Point(96, 152)
        Me.Text3.Name = "Text3"
        Me.Text3.Size = New System.Drawing.Size(150, 20)
        Me.Text3.TabIndex = 27
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label11.Location = New System.Drawing.Point(304, 152)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(92, 20)
        Me.Label11.TabIndex = 28
        Me.Label11.Text = "Cell Phone:"
        '
        'Text5
        '
        Me.Text5.Location = New System.Drawing.Point(400, 152)
        Me.Text5.Name = "Text5"
        Me.Text5.Size = New System.Drawing.Size(153, 20)
        Me.Text5.TabIndex = 29
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label12.Location = New System.Drawing.Point(0, 180)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(92, 20)
        Me.Label12.TabIndex = 30
        Me.Label12.Text = "Work Phone:"
        '
        'Text7
        '
        Me.Text7.Location = New System.Drawing.Point(96, 180)
        Me.Text7.Name = "Text7"
        Me.Text7.Size = New System.Drawing.Size(150, 20)
        Me.Text7.TabIndex = 31
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label13.Location = New System.Drawing.Point(280, 180)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(116, 20)
        Me.Label13.TabIndex = 32
        Me.Label13.Text = "Cell Carrier (SMS):"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(400, 180)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(153, 21)
        Me.ComboBox1.TabIndex = 33
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(400, 204)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(110, 16)
        Me.LinkLabel1.TabIndex = 34
        Me.LinkLabel1.Text = "Free carrier lookup"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(520, 204)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(33, 16)
        Me.LinkLabel2.TabIndex = 35
        Me.LinkLabel2.Text = "Why?"
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label15.Location = New System.Drawing.Point(0, 236)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(92, 20)
        Me.Label15.TabIndex = 36
        Me.Label15.Text = "E-mail:"
        '
        'Combo1
        '
        Me.Combo1.FormattingEnabled = True
        Me.Combo1.Location = New System.Drawing.Point(96, 236)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(250, 21)
        Me.Combo1.TabIndex = 37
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
        Me.Button3.Location = New System.Drawing.Point(352, 232)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(96, 28)
        Me.Button3.TabIndex = 38
        Me.Button3.Text = "Add"
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.SteelBlue
        Me.Button4.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.White
        Me.Button4.UseVisualStyleBackColor = False
        Me.Button4.Location = New System.Drawing.Point(457, 232)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(96, 28)
        Me.Button4.TabIndex = 39
        Me.Button4.Text = "Delete"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label16.Location = New System.Drawing.Point(0, 288)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(92, 20)
        Me.Label16.TabIndex = 40
        Me.Label16.Text = "Comments:"
        '
        'Text6
        '
        Me.Text6.Location = New System.Drawing.Point(96, 288)
        Me.Text6.Name = "Text6"
        Me.Text6.Size = New System.Drawing.Size(457, 20)
        Me.Text6.TabIndex = 41
        '
        'Text10
        '
        Me.Text10.Location = New System.Drawing.Point(96, 312)
        Me.Text10.Name = "Text10"
        Me.Text10.Size = New System.Drawing.Size(457, 20)
        Me.Text10.TabIndex = 42
        '
        'Text11
        '
        Me.Text11.Location = New System.Drawing.Point(96, 336)
        Me.Text11.Name = "Text11"
        Me.Text11.Size = New System.Drawing.Size(457, 20)
        Me.Text11.TabIndex = 43
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label17.Location = New System.Drawing.Point(0, 364)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(92, 20)
        Me.Label17.TabIndex = 44
        Me.Label17.Text = "Picture:"
        '
        'Text17
        '
        Me.Text17.Location = New System.Drawing.Point(96, 364)
        Me.Text17.Name = "Text17"
        Me.Text17.Size = New System.Drawing.Size(377, 20)
        Me.Text17.TabIndex = 45
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.SteelBlue
        Me.Button7.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.ForeColor = System.Drawing.Color.White
        Me.Button7.UseVisualStyleBackColor = False
        Me.Button7.Location = New System.Drawing.Point(479, 360)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(74, 28)
        Me.Button7.TabIndex = 46
        Me.Button7.Text = "Browse..."
        '
        'ImgChk1
        '
        Me.ImgChk1.BackColor = System.Drawing.Color.SteelBlue
        Me.ImgChk1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgChk1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgChk1.Location = New System.Drawing.Point(100, 394)
        Me.ImgChk1.Name = "ImgChk1"
        Me.ImgChk1.Size = New System.Drawing.Size(16, 16)
        Me.ImgChk1.TabIndex = 47
        Me.ImgChk1.TabStop = False
        Me.ImgChk1.Visible = False
        '
        'ImgUnChk1
        '
        Me.ImgUnChk1.BackColor = System.Drawing.Color.White
        Me.ImgUnChk1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgUnChk1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgUnChk1.Location = New System.Drawing.Point(100, 394)
        Me.ImgUnChk1.Name = "ImgUnChk1"
        Me.ImgUnChk1.Size = New System.Drawing.Size(16, 16)
        Me.ImgUnChk1.TabIndex = 48
        Me.ImgUnChk1.TabStop = False
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label20.Location = New System.Drawing.Point(120, 392)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(433, 20)
        Me.Label20.TabIndex = 49
        Me.Label20.Text = "Customer agrees to receive specials and marketing material"
        '
        'Image1
        '
        Me.Image1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Image1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Image1.Location = New System.Drawing.Point(570, 10)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(180, 200)
        Me.Image1.TabIndex = 50
        Me.Image1.TabStop = False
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
        Me.Button18.Location = New System.Drawing.Point(8, 424)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(71, 60)
        Me.Button18.TabIndex = 51
        Me.Button18.Text = "Add Customer"
        '
        'Button19
        '
        Me.Button19.BackColor = System.Drawing.Color.SteelBlue
        Me.Button19.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button19.FlatAppearance.BorderSize = 0
        Me.Button19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button19.ForeColor = System.Drawing.Color.White
        Me.Button19.Visible = False
        Me.Button19.UseVisualStyleBackColor = False
        Me.Button19.Location = New System.Drawing.Point(85, 424)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(71, 60)
        Me.Button19.TabIndex = 52
        Me.Button19.Text = "Update Customer"
        '
        'Button21
        '
        Me.Button21.BackColor = System.Drawing.Color.SteelBlue
        Me.Button21.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button21.FlatAppearance.BorderSize = 0
        Me.Button21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button21.ForeColor = System.Drawing.Color.White
        Me.Button21.Visible = False
        Me.Button21.UseVisualStyleBackColor = False
        Me.Button21.Location = New System.Drawing.Point(162, 424)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(71, 60)
        Me.Button21.TabIndex = 53
        Me.Button21.Text = "Delete Customer"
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
        Me.Button20.Location = New System.Drawing.Point(239, 424)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(71, 60)
        Me.Button20.TabIndex = 54
        Me.Button20.Text = "Clear"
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
        Me.Button22.Location = New System.Drawing.Point(316, 424)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(71, 60)
        Me.Button22.TabIndex = 55
        Me.Button22.Text = "Packages"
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
        Me.Button2.Location = New System.Drawing.Point(393, 424)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(71, 60)
        Me.Button2.TabIndex = 56
        Me.Button2.Text = "Merge Profiles"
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
        Me.Button1.Location = New System.Drawing.Point(470, 424)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(71, 60)
        Me.Button1.TabIndex = 57
        Me.Button1.Text = "Print"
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
        Me.Button17.Location = New System.Drawing.Point(547, 424)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(71, 60)
        Me.Button17.TabIndex = 58
        Me.Button17.Text = "Close"
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.SteelBlue
        Me.Button5.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.White
        Me.Button5.UseVisualStyleBackColor = False
        Me.Button5.Location = New System.Drawing.Point(624, 424)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(71, 60)
        Me.Button5.TabIndex = 59
        Me.Button5.Text = "Main Menu"
        '
        'Form21
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(760, 492)
        Me.Controls.Add(Me.ImgOpt1)
        Me.Controls.Add(Me.ImgUnOpt1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ImgOpt2)
        Me.Controls.Add(Me.ImgUnOpt2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Text4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Text12)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Text9)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Text8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Text13)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Text14)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Text15)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Text16)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Text3)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Text5)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Text7)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Combo1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Text6)
        Me.Controls.Add(Me.Text10)
        Me.Controls.Add(Me.Text11)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Text17)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.ImgChk1)
        Me.Controls.Add(Me.ImgUnChk1)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Image1)
        Me.Controls.Add(Me.Button18)
        Me.Controls.Add(Me.Button19)
        Me.Controls.Add(Me.Button21)
        Me.Controls.Add(Me.Button20)
        Me.Controls.Add(Me.Button22)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button17)
        Me.Controls.Add(Me.Button5)
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form21"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Customers"
        CType(Me.ImgOpt1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnOpt1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgOpt2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnOpt2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgChk1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnChk1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents ImgUnOpt1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents ImgUnOpt2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents ImgChk1 As System.Windows.Forms.PictureBox
    Public WithEvents ImgUnChk1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Image1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button22 As System.Windows.Forms.Button
End Class
