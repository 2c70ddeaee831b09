<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class Form60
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
			If components IsNot Nothing Then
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
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
		Me.ImgOpt8 = New System.Windows.Forms.PictureBox()
		Me.ImgUnOpt8 = New System.Windows.Forms.PictureBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.ImgOpt9 = New System.Windows.Forms.PictureBox()
		Me.ImgUnOpt9 = New System.Windows.Forms.PictureBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Text11 = New System.Windows.Forms.TextBox()
		Me.ComboBox1 = New System.Windows.Forms.ComboBox()
		Me.Button1 = New System.Windows.Forms.Button()
		Me.Button2 = New System.Windows.Forms.Button()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.ImgOpt2 = New System.Windows.Forms.PictureBox()
		Me.ImgUnOpt2 = New System.Windows.Forms.PictureBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.ImgOpt1 = New System.Windows.Forms.PictureBox()
		Me.ImgUnOpt1 = New System.Windows.Forms.PictureBox()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Text1 = New System.Windows.Forms.TextBox()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.ImgOpt3 = New System.Windows.Forms.PictureBox()
		Me.ImgUnOpt3 = New System.Windows.Forms.PictureBox()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.Text2 = New System.Windows.Forms.TextBox()
		Me.ImgOpt4 = New System.Windows.Forms.PictureBox()
		Me.ImgUnOpt4 = New System.Windows.Forms.PictureBox()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.Text3 = New System.Windows.Forms.TextBox()
		Me.ImgOpt5 = New System.Windows.Forms.PictureBox()
		Me.ImgUnOpt5 = New System.Windows.Forms.PictureBox()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.Text4 = New System.Windows.Forms.TextBox()
		Me.ImgOpt6 = New System.Windows.Forms.PictureBox()
		Me.ImgUnOpt6 = New System.Windows.Forms.PictureBox()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.Text5 = New System.Windows.Forms.TextBox()
		Me.ImgOpt7 = New System.Windows.Forms.PictureBox()
		Me.ImgUnOpt7 = New System.Windows.Forms.PictureBox()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.Text6 = New System.Windows.Forms.TextBox()
		Me.Label13 = New System.Windows.Forms.Label()
		Me.ImgChk1 = New System.Windows.Forms.PictureBox()
		Me.ImgUnChk1 = New System.Windows.Forms.PictureBox()
		Me.Label14 = New System.Windows.Forms.Label()
		Me.Text10 = New System.Windows.Forms.TextBox()
		Me.ImgChk2 = New System.Windows.Forms.PictureBox()
		Me.ImgUnChk2 = New System.Windows.Forms.PictureBox()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.Text9 = New System.Windows.Forms.TextBox()
		Me.ImgChk3 = New System.Windows.Forms.PictureBox()
		Me.ImgUnChk3 = New System.Windows.Forms.PictureBox()
		Me.Label16 = New System.Windows.Forms.Label()
		Me.Text8 = New System.Windows.Forms.TextBox()
		Me.ImgChk4 = New System.Windows.Forms.PictureBox()
		Me.ImgUnChk4 = New System.Windows.Forms.PictureBox()
		Me.Label17 = New System.Windows.Forms.Label()
		Me.Text7 = New System.Windows.Forms.TextBox()
		Me.Label18 = New System.Windows.Forms.Label()
		Me.ImgChk5 = New System.Windows.Forms.PictureBox()
		Me.ImgUnChk5 = New System.Windows.Forms.PictureBox()
		Me.Label19 = New System.Windows.Forms.Label()
		Me.ImgChk6 = New System.Windows.Forms.PictureBox()
		Me.ImgUnChk6 = New System.Windows.Forms.PictureBox()
		Me.Label20 = New System.Windows.Forms.Label()
		Me.ImgChk7 = New System.Windows.Forms.PictureBox()
		Me.ImgUnChk7 = New System.Windows.Forms.PictureBox()
		Me.Label21 = New System.Windows.Forms.Label()
		Me.Label22 = New System.Windows.Forms.Label()
		Me.Combo6 = New System.Windows.Forms.ComboBox()
		Me.Label23 = New System.Windows.Forms.Label()
		Me.Text15 = New System.Windows.Forms.TextBox()
		Me.Text12 = New System.Windows.Forms.TextBox()
		Me.Button17 = New System.Windows.Forms.Button()
		Me.Button18 = New System.Windows.Forms.Button()
		Me.Button19 = New System.Windows.Forms.Button()
		Me.Button20 = New System.Windows.Forms.Button()
		Me.Label25 = New System.Windows.Forms.Label()
		CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgOpt8, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgUnOpt8, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgOpt9, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgUnOpt9, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgOpt2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgUnOpt2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgOpt1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgUnOpt1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgOpt3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgUnOpt3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgOpt4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgUnOpt4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgOpt5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgUnOpt5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgOpt6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgUnOpt6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgOpt7, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgUnOpt7, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgChk1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgUnChk1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgChk2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgUnChk2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgChk3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgUnChk3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgChk4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgUnChk4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgChk5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgUnChk5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgChk6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgUnChk6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgChk7, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgUnChk7, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'ImgOpt8
		'
		Me.ImgOpt8.BackColor = System.Drawing.Color.SteelBlue
		Me.ImgOpt8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ImgOpt8.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ImgOpt8.Location = New System.Drawing.Point(12, 14)
		Me.ImgOpt8.Name = "ImgOpt8"
		Me.ImgOpt8.Size = New System.Drawing.Size(16, 16)
		Me.ImgOpt8.TabIndex = 0
		Me.ImgOpt8.TabStop = False
		'
		'ImgUnOpt8
		'
		Me.ImgUnOpt8.BackColor = System.Drawing.Color.White
		Me.ImgUnOpt8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ImgUnOpt8.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ImgUnOpt8.Location = New System.Drawing.Point(12, 14)
		Me.ImgUnOpt8.Name = "ImgUnOpt8"
		Me.ImgUnOpt8.Size = New System.Drawing.Size(16, 16)
		Me.ImgUnOpt8.TabIndex = 1
		Me.ImgUnOpt8.TabStop = False
		Me.ImgUnOpt8.Visible = False
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Location = New System.Drawing.Point(32, 13)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(240, 18)
		Me.Label1.TabIndex = 2
		Me.Label1.Text = "Print the list as shown"
		'
		'ImgOpt9
		'
		Me.ImgOpt9.BackColor = System.Drawing.Color.SteelBlue
		Me.ImgOpt9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ImgOpt9.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ImgOpt9.Location = New System.Drawing.Point(12, 38)
		Me.ImgOpt9.Name = "ImgOpt9"
		Me.ImgOpt9.Size = New System.Drawing.Size(16, 16)
		Me.ImgOpt9.TabIndex = 3
		Me.ImgOpt9.TabStop = False
		Me.ImgOpt9.Visible = False
		'
		'ImgUnOpt9
		'
		Me.ImgUnOpt9.BackColor = System.Drawing.Color.White
		Me.ImgUnOpt9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ImgUnOpt9.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ImgUnOpt9.Location = New System.Drawing.Point(12, 38)
		Me.ImgUnOpt9.Name = "ImgUnOpt9"
		Me.ImgUnOpt9.Size = New System.Drawing.Size(16, 16)
		Me.ImgUnOpt9.TabIndex = 4
		Me.ImgUnOpt9.TabStop = False
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.Location = New System.Drawing.Point(32, 37)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(240, 18)
		Me.Label2.TabIndex = 5
		Me.Label2.Text = "Word mailing labels (mail merge)"
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.Color.Transparent
		Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.Location = New System.Drawing.Point(52, 64)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(76, 18)
		Me.Label5.TabIndex = 6
		Me.Label5.Text = "Label type:"
		Me.Label5.Visible = False
		'
		'Text11
		'
		Me.Text11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text11.Location = New System.Drawing.Point(130, 61)
		Me.Text11.Name = "Text11"
		Me.Text11.Size = New System.Drawing.Size(80, 23)
		Me.Text11.TabIndex = 7
		Me.Text11.Text = "5160"
		Me.Text11.Visible = False
		'
		'ComboBox1
		'
		Me.ComboBox1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBox1.Sorted = True
		Me.ComboBox1.Location = New System.Drawing.Point(130, 93)
		Me.ComboBox1.Name = "ComboBox1"
		Me.ComboBox1.Size = New System.Drawing.Size(320, 24)
		Me.ComboBox1.TabIndex = 8
		Me.ComboBox1.Visible = False
		'
		'Button1
		'
		Me.Button1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button1.Location = New System.Drawing.Point(284, 4)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(84, 44)
		Me.Button1.TabIndex = 9
		Me.Button1.Text = "E-mail List"
		Me.Button1.UseVisualStyleBackColor = True
		'
		'Button2
		'
		Me.Button2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button2.Location = New System.Drawing.Point(374, 4)
		Me.Button2.Name = "Button2"
		Me.Button2.Size = New System.Drawing.Size(84, 44)
		Me.Button2.TabIndex = 10
		Me.Button2.Text = "SMS List"
		Me.Button2.UseVisualStyleBackColor = True
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.Location = New System.Drawing.Point(12, 127)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(440, 18)
		Me.Label3.TabIndex = 11
		Me.Label3.Text = "Include:"
		'
		'ImgOpt2
		'
		Me.ImgOpt2.BackColor = System.Drawing.Color.SteelBlue
		Me.ImgOpt2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ImgOpt2.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ImgOpt2.Location = New System.Drawing.Point(12, 150)
		Me.ImgOpt2.Name = "ImgOpt2"
		Me.ImgOpt2.Size = New System.Drawing.Size(16, 16)
		Me.ImgOpt2.TabIndex = 12
		Me.ImgOpt2.TabStop = False
		'
		'ImgUnOpt2
		'
		Me.ImgUnOpt2.BackColor = System.Drawing.Color.White
		Me.ImgUnOpt2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ImgUnOpt2.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ImgUnOpt2.Location = New System.Drawing.Point(12, 150)
		Me.ImgUnOpt2.Name = "ImgUnOpt2"
		Me.ImgUnOpt2.Size = New System.Drawing.Size(16, 16)
		Me.ImgUnOpt2.TabIndex = 13
		Me.ImgUnOpt2.TabStop = False
		Me.ImgUnOpt2.Visible = False
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.Location = New System.Drawing.Point(32, 149)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(250, 18)
		Me.Label4.TabIndex = 14
		Me.Label4.Text = "All customers"
		'
		'ImgOpt1
		'
		Me.ImgOpt1.BackColor = System.Drawing.Color.SteelBlue
		Me.ImgOpt1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ImgOpt1.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ImgOpt1.Location = New System.Drawing.Point(12, 174)
		Me.ImgOpt1.Name = "ImgOpt1"
		Me.ImgOpt1.Size = New System.Drawing.Size(16, 16)
		Me.ImgOpt1.TabIndex = 15
		Me.ImgOpt1.TabStop = False
		Me.ImgOpt1.Visible = False
		'
		'ImgUnOpt1
		'
		Me.ImgUnOpt1.BackColor = System.Drawing.Color.White
		Me.ImgUnOpt1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ImgUnOpt1.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ImgUnOpt1.Location = New System.Drawing.Point(12, 174)
		Me.ImgUnOpt1.Name = "ImgUnOpt1"
		Me.ImgUnOpt1.Size = New System.Drawing.Size(16, 16)
		Me.ImgUnOpt1.TabIndex = 16
		Me.ImgUnOpt1.TabStop = False
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.Color.Transparent
		Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.Location = New System.Drawing.Point(32, 173)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(200, 18)
		Me.Label6.TabIndex = 17
		Me.Label6.Text = "Birthdays within the next"
		'
		'Text1
		'
		Me.Text1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text1.Location = New System.Drawing.Point(236, 171)
		Me.Text1.Name = "Text1"
		Me.Text1.Size = New System.Drawing.Size(50, 23)
		Me.Text1.TabIndex = 18
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.Color.Transparent
		Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.Location = New System.Drawing.Point(292, 173)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(60, 18)
		Me.Label7.TabIndex = 19
		Me.Label7.Text = "days"
		'
		'ImgOpt3
		'
		Me.ImgOpt3.BackColor = System.Drawing.Color.SteelBlue
		Me.ImgOpt3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ImgOpt3.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ImgOpt3.Location = New System.Drawing.Point(12, 198)
		Me.ImgOpt3.Name = "ImgOpt3"
		Me.ImgOpt3.Size = New System.Drawing.Size(16, 16)
		Me.ImgOpt3.TabIndex = 20
		Me.ImgOpt3.TabStop = False
		Me.ImgOpt3.Visible = False
		'
		'ImgUnOpt3
		'
		Me.ImgUnOpt3.BackColor = System.Drawing.Color.White
		Me.ImgUnOpt3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ImgUnOpt3.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ImgUnOpt3.Location = New System.Drawing.Point(12, 198)
		Me.ImgUnOpt3.Name = "ImgUnOpt3"
		Me.ImgUnOpt3.Size = New System.Drawing.Size(16, 16)
		Me.ImgUnOpt3.TabIndex = 21
		Me.ImgUnOpt3.TabStop = False
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.Color.Transparent
		Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.Location = New System.Drawing.Point(32, 197)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(200, 18)
		Me.Label8.TabIndex = 22
		Me.Label8.Text = "Customers who ordered item"
		'
		'Text2
		'
		Me.Text2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text2.Location = New System.Drawing.Point(236, 195)
		Me.Text2.Name = "Text2"
		Me.Text2.Size = New System.Drawing.Size(214, 23)
		Me.Text2.TabIndex = 23
		'
		'ImgOpt4
		'
		Me.ImgOpt4.BackColor = System.Drawing.Color.SteelBlue
		Me.ImgOpt4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ImgOpt4.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ImgOpt4.Location = New System.Drawing.Point(12, 222)
		Me.ImgOpt4.Name = "ImgOpt4"
		Me.ImgOpt4.Size = New System.Drawing.Size(16, 16)
		Me.ImgOpt4.TabIndex = 24
		Me.ImgOpt4.TabStop = False
		Me.ImgOpt4.Visible = False
		'
		'ImgUnOpt4
		'
		Me.ImgUnOpt4.BackColor = System.Drawing.Color.White
		Me.ImgUnOpt4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ImgUnOpt4.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ImgUnOpt4.Location = New System.Drawing.Point(12, 222)
		Me.ImgUnOpt4.Name = "ImgUnOpt4"
		Me.ImgUnOpt4.Size = New System.Drawing.Size(16, 16)
		Me.ImgUnOpt4.TabIndex = 25
		Me.ImgUnOpt4.TabStop = False
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.Color.Transparent
		Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.Location = New System.Drawing.Point(32, 221)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(200, 18)
		Me.Label9.TabIndex = 26
		Me.Label9.Text = "Postal code"
		'
		'Text3
		'
		Me.Text3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text3.Location = New System.Drawing.Point(236, 219)
		Me.Text3.Name = "Text3"
		Me.Text3.Size = New System.Drawing.Size(214, 23)
		Me.Text3.TabIndex = 27
		'
		'ImgOpt5
		'
		Me.ImgOpt5.BackColor = System.Drawing.Color.SteelBlue
		Me.ImgOpt5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ImgOpt5.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ImgOpt5.Location = New System.Drawing.Point(12, 246)
		Me.ImgOpt5.Name = "ImgOpt5"
		Me.ImgOpt5.Size = New System.Drawing.Size(16, 16)
		Me.ImgOpt5.TabIndex = 28
		Me.ImgOpt5.TabStop = False
		Me.ImgOpt5.Visible = False
		'
		'ImgUnOpt5
		'
		Me.ImgUnOpt5.BackColor = System.Drawing.Color.White
		Me.ImgUnOpt5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ImgUnOpt5.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ImgUnOpt5.Location = New System.Drawing.Point(12, 246)
		Me.ImgUnOpt5.Name = "ImgUnOpt5"
		Me.ImgUnOpt5.Size = New System.Drawing.Size(16, 16)
		Me.ImgUnOpt5.TabIndex = 29
		Me.ImgUnOpt5.TabStop = False
		'
		'Label10
		'
		Me.Label10.BackColor = System.Drawing.Color.Transparent
		Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.Location = New System.Drawing.Point(32, 245)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(200, 18)
		Me.Label10.TabIndex = 30
		Me.Label10.Text = "State"
		'
		'Text4
		'
		Me.Text4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text4.Location = New System.Drawing.Point(236, 243)
		Me.Text4.Name = "Text4"
		Me.Text4.Size = New System.Drawing.Size(214, 23)
		Me.Text4.TabIndex = 31
		'
		'ImgOpt6
		'
		Me.ImgOpt6.BackColor = System.Drawing.Color.SteelBlue
		Me.ImgOpt6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ImgOpt6.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ImgOpt6.Location = New System.Drawing.Point(12, 270)
		Me.ImgOpt6.Name = "ImgOpt6"
		Me.ImgOpt6.Size = New System.Drawing.Size(16, 16)
		Me.ImgOpt6.TabIndex = 32
		Me.ImgOpt6.TabStop = False
		Me.ImgOpt6.Visible = False
		'
		'ImgUnOpt6
		'
		Me.ImgUnOpt6.BackColor = System.Drawing.Color.White
		Me.ImgUnOpt6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ImgUnOpt6.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ImgUnOpt6.Location = New System.Drawing.Point(12, 270)
		Me.ImgUnOpt6.Name = "ImgUnOpt6"
		Me.ImgUnOpt6.Size = New System.Drawing.Size(16, 16)
		Me.ImgUnOpt6.TabIndex = 33
		Me.ImgUnOpt6.TabStop = False
		'
		'Label11
		'
		Me.Label11.BackColor = System.Drawing.Color.Transparent
		Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.Location = New System.Drawing.Point(32, 269)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(200, 18)
		Me.Label11.TabIndex = 34
		Me.Label11.Text = "Country"
		'
		'Text5
		'
		Me.Text5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text5.Location = New System.Drawing.Point(236, 267)
		Me.Text5.Name = "Text5"
		Me.Text5.Size = New System.Drawing.Size(214, 23)
		Me.Text5.TabIndex = 35
		'
		'ImgOpt7
		'
		Me.ImgOpt7.BackColor = System.Drawing.Color.SteelBlue
		Me.ImgOpt7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ImgOpt7.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ImgOpt7.Location = New System.Drawing.Point(12, 294)
		Me.ImgOpt7.Name = "ImgOpt7"
		Me.ImgOpt7.Size = New System.Drawing.Size(16, 16)
		Me.ImgOpt7.TabIndex = 36
		Me.ImgOpt7.TabStop = False
		Me.ImgOpt7.Visible = False
		'
		'ImgUnOpt7
		'
		Me.ImgUnOpt7.BackColor = System.Drawing.Color.White
		Me.ImgUnOpt7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ImgUnOpt7.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ImgUnOpt7.Location = New System.Drawing.Point(12, 294)
		Me.ImgUnOpt7.Name = "ImgUnOpt7"
		Me.ImgUnOpt7.Size = New System.Drawing.Size(16, 16)
		Me.ImgUnOpt7.TabIndex = 37
		Me.ImgUnOpt7.TabStop = False
		'
		'Label12
		'
		Me.Label12.BackColor = System.Drawing.Color.Transparent
		Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.Location = New System.Drawing.Point(32, 293)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(200, 18)
		Me.Label12.TabIndex = 38
		Me.Label12.Text = "Comments containing"
		'
		'Text6
		'
		Me.Text6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text6.Location = New System.Drawing.Point(236, 291)
		Me.Text6.Name = "Text6"
		Me.Text6.Size = New System.Drawing.Size(214, 23)
		Me.Text6.TabIndex = 39
		'
		'Label13
		'
		Me.Label13.BackColor = System.Drawing.Color.Transparent
		Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.Location = New System.Drawing.Point(12, 325)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(440, 18)
		Me.Label13.TabIndex = 40
		Me.Label13.Text = "Exclude:"
		'
		'ImgChk1
		'
		Me.ImgChk1.BackColor = System.Drawing.Color.SteelBlue
		Me.ImgChk1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ImgChk1.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ImgChk1.Location = New System.Drawing.Point(12, 348)
		Me.ImgChk1.Name = "ImgChk1"
		Me.ImgChk1.Size = New System.Drawing.Size(16, 16)
		Me.ImgChk1.TabIndex = 41
		Me.ImgChk1.TabStop = False
		Me.ImgChk1.Visible = False
		'
		'ImgUnChk1
		'
		Me.ImgUnChk1.BackColor = System.Drawing.Color.White
		Me.ImgUnChk1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ImgUnChk1.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ImgUnChk1.Location = New System.Drawing.Point(12, 348)
		Me.ImgUnChk1.Name = "ImgUnChk1"
		Me.ImgUnChk1.Size = New System.Drawing.Size(16, 16)
		Me.ImgUnChk1.TabIndex = 42
		Me.ImgUnChk1.TabStop = False
		'
		'Label14
		'
		Me.Label14.BackColor = System.Drawing.Color.Transparent
		Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.Location = New System.Drawing.Point(32, 347)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(200, 18)
		Me.Label14.TabIndex = 43
		Me.Label14.Text = "Postal code"
		'
		'Text10
		'
		Me.Text10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text10.Location = New System.Drawing.Point(236, 345)
		Me.Text10.Name = "Text10"
		Me.Text10.Size = New System.Drawing.Size(214, 23)
		Me.Text10.TabIndex = 44
		'
		'ImgChk2
		'
		Me.ImgChk2.BackColor = System.Drawing.Color.SteelBlue
		Me.ImgChk2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ImgChk2.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ImgChk2.Location = New System.Drawing.Point(12, 372)
		Me.ImgChk2.Name = "ImgChk2"
		Me.ImgChk2.Size = New System.Drawing.Size(16, 16)
		Me.ImgChk2.TabIndex = 45
		Me.ImgChk2.TabStop = False
		Me.ImgChk2.Visible = False
		'
		'ImgUnChk2
		'
		Me.ImgUnChk2.BackColor = System.Drawing.Color.White
		Me.ImgUnChk2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ImgUnChk2.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ImgUnChk2.Location = New System.Drawing.Point(12, 372)
		Me.ImgUnChk2.Name = "ImgUnChk2"
		Me.ImgUnChk2.Size = New System.Drawing.Size(16, 16)
		Me.ImgUnChk2.TabIndex = 46
		Me.ImgUnChk2.TabStop = False
		'
		'Label15
		'
		Me.Label15.BackColor = System.Drawing.Color.Transparent
		Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.Location = New System.Drawing.Point(32, 371)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(200, 18)
		Me.Label15.TabIndex = 47
		Me.Label15.Text = "State"
		'
		'Text9
		'
		Me.Text9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text9.Location = New System.Drawing.Point(236, 369)
		Me.Text9.Name = "Text9"
		Me.Text9.Size = New System.Drawing.Size(214, 23)
		Me.Text9.TabIndex = 48
		'
		'ImgChk3
		'
		Me.ImgChk3.BackColor = System.Drawing.Color.SteelBlue
		Me.ImgChk3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ImgChk3.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ImgChk3.Location = New System.Drawing.Point(12, 396)
		Me.ImgChk3.Name = "ImgChk3"
		Me.ImgChk3.Size = New System.Drawing.Size(16, 16)
		Me.ImgChk3.TabIndex = 49
		Me.ImgChk3.TabStop = False
		Me.ImgChk3.Visible = False
		'
		'ImgUnChk3
		'
		Me.ImgUnChk3.BackColor = System.Drawing.Color.White
		Me.ImgUnChk3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ImgUnChk3.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ImgUnChk3.Location = New System.Drawing.Point(12, 396)
		Me.ImgUnChk3.Name = "ImgUnChk3"
		Me.ImgUnChk3.Size = New System.Drawing.Size(16, 16)
		Me.ImgUnChk3.TabIndex = 50
		Me.ImgUnChk3.TabStop = False
		'
		'Label16
		'
		Me.Label16.BackColor = System.Drawing.Color.Transparent
		Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label16.Location = New System.Drawing.Point(32, 395)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(200, 18)
		Me.Label16.TabIndex = 51
		Me.Label16.Text = "Country"
		'
		'Text8
		'
		Me.Text8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text8.Location = New System.Drawing.Point(236, 393)
		Me.Text8.Name = "Text8"
		Me.Text8.Size = New System.Drawing.Size(214, 23)
		Me.Text8.TabIndex = 52
		'
		'ImgChk4
		'
		Me.ImgChk4.BackColor = System.Drawing.Color.SteelBlue
		Me.ImgChk4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ImgChk4.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ImgChk4.Location = New System.Drawing.Point(12, 420)
		Me.ImgChk4.Name = "ImgChk4"
		Me.ImgChk4.Size = New System.Drawing.Size(16, 16)
		Me.ImgChk4.TabIndex = 53
		Me.ImgChk4.TabStop = False
		Me.ImgChk4.Visible = False
		'
		'ImgUnChk4
		'
		Me.ImgUnChk4.BackColor = System.Drawing.Color.White
		Me.ImgUnChk4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ImgUnChk4.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ImgUnChk4.Location = New System.Drawing.Point(12, 420)
		Me.ImgUnChk4.Name = "ImgUnChk4"
		Me.ImgUnChk4.Size = New System.Drawing.Size(16, 16)
		Me.ImgUnChk4.TabIndex = 54
		Me.ImgUnChk4.TabStop = False
		'
		'Label17
		'
		Me.Label17.BackColor = System.Drawing.Color.Transparent
		Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label17.Location = New System.Drawing.Point(32, 419)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(200, 18)
		Me.Label17.TabIndex = 55
		Me.Label17.Text = "Comments containing"
		'
		'Text7
		'
		Me.Text7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text7.Location = New System.Drawing.Point(236, 417)
		Me.Text7.Name = "Text7"
		Me.Text7.Size = New System.Drawing.Size(214, 23)
		Me.Text7.TabIndex = 56
		'
		'Label18
		'
		Me.Label18.BackColor = System.Drawing.Color.Transparent
		Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label18.Location = New System.Drawing.Point(12, 451)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(440, 18)
		Me.Label18.TabIndex = 57
		Me.Label18.Text = "Show:"
		'
		'ImgChk5
		'
		Me.ImgChk5.BackColor = System.Drawing.Color.SteelBlue
		Me.ImgChk5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ImgChk5.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ImgChk5.Location = New System.Drawing.Point(12, 474)
		Me.ImgChk5.Name = "ImgChk5"
		Me.ImgChk5.Size = New System.Drawing.Size(16, 16)
		Me.ImgChk5.TabIndex = 58
		Me.ImgChk5.TabStop = False
		'
		'ImgUnChk5
		'
		Me.ImgUnChk5.BackColor = System.Drawing.Color.White
		Me.ImgUnChk5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ImgUnChk5.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ImgUnChk5.Location = New System.Drawing.Point(12, 474)
		Me.ImgUnChk5.Name = "ImgUnChk5"
		Me.ImgUnChk5.Size = New System.Drawing.Size(16, 16)
		Me.ImgUnChk5.TabIndex = 59
		Me.ImgUnChk5.TabStop = False
		Me.ImgUnChk5.Visible = False
		'
		'Label19
		'
		Me.Label19.BackColor = System.Drawing.Color.Transparent
		Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label19.Location = New System.Drawing.Point(32, 473)
		Me.Label19.Name = "Label19"
		Me.Label19.Size = New System.Drawing.Size(100, 18)
		Me.Label19.TabIndex = 60
		Me.Label19.Text = "Address"
		'
		'ImgChk6
		'
		Me.ImgChk6.BackColor = System.Drawing.Color.SteelBlue
		Me.ImgChk6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ImgChk6.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ImgChk6.Location = New System.Drawing.Point(152, 474)
		Me.ImgChk6.Name = "ImgChk6"
		Me.ImgChk6.Size = New System.Drawing.Size(16, 16)
		Me.ImgChk6.TabIndex = 61
		Me.ImgChk6.TabStop = False
		Me.ImgChk6.Visible = False
		'
		'ImgUnChk6
		'
		Me.ImgUnChk6.BackColor = System.Drawing.Color.White
		Me.ImgUnChk6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ImgUnChk6.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ImgUnChk6.Location = New System.Drawing.Point(152, 474)
		Me.ImgUnChk6.Name = "ImgUnChk6"
		Me.ImgUnChk6.Size = New System.Drawing.Size(16, 16)
		Me.ImgUnChk6.TabIndex = 62
		Me.ImgUnChk6.TabStop = False
		'
		'Label20
		'
		Me.Label20.BackColor = System.Drawing.Color.Transparent
		Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label20.Location = New System.Drawing.Point(172, 473)
		Me.Label20.Name = "Label20"
		Me.Label20.Size = New System.Drawing.Size(100, 18)
		Me.Label20.TabIndex = 63
		Me.Label20.Text = "E-mail"
		'
		'ImgChk7
		'
		Me.ImgChk7.BackColor = System.Drawing.Color.SteelBlue
		Me.ImgChk7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ImgChk7.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ImgChk7.Location = New System.Drawing.Point(292, 474)
		Me.ImgChk7.Name = "ImgChk7"
		Me.ImgChk7.Size = New System.Drawing.Size(16, 16)
		Me.ImgChk7.TabIndex = 64
		Me.ImgChk7.TabStop = False
		Me.ImgChk7.Visible = False
		'
		'ImgUnChk7
		'
		Me.ImgUnChk7.BackColor = System.Drawing.Color.White
		Me.ImgUnChk7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ImgUnChk7.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ImgUnChk7.Location = New System.Drawing.Point(292, 474)
		Me.ImgUnChk7.Name = "ImgUnChk7"
		Me.ImgUnChk7.Size = New System.Drawing.Size(16, 16)
		Me.ImgUnChk7.TabIndex = 65
		Me.ImgUnChk7.TabStop = False
		'
		'Label21
		'
		Me.Label21.BackColor = System.Drawing.Color.Transparent
		Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label21.Location = New System.Drawing.Point(312, 473)
		Me.Label21.Name = "Label21"
		Me.Label21.Size = New System.Drawing.Size(100, 18)
		Me.Label21.TabIndex = 66
		Me.Label21.Text = "Phones"
		'
		'Label22
		'
		Me.Label22.BackColor = System.Drawing.Color.Transparent
		Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label22.Location = New System.Drawing.Point(12, 505)
		Me.Label22.Name = "Label22"
		Me.Label22.Size = New System.Drawing.Size(50, 18)
		Me.Label22.TabIndex = 67
		Me.Label22.Text = "Font:"
		'
		'Combo6
		'
		Me.Combo6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo6.Location = New System.Drawing.Point(64, 502)
		Me.Combo6.Name = "Combo6"
		Me.Combo6.Size = New System.Drawing.Size(240, 24)
		Me.Combo6.TabIndex = 68
		'
		'Label23
		'
		Me.Label23.BackColor = System.Drawing.Color.Transparent
		Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label23.Location = New System.Drawing.Point(316, 505)
		Me.Label23.Name = "Label23"
		Me.Label23.Size = New System.Drawing.Size(40, 18)
		Me.Label23.TabIndex = 69
		Me.Label23.Text = "Size:"
		'
		'Text15
		'
		Me.Text15.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text15.Location = New System.Drawing.Point(360, 503)
		Me.Text15.Name = "Text15"
		Me.Text15.Size = New System.Drawing.Size(50, 23)
		Me.Text15.TabIndex = 70
		'
		'Text12
		'
		Me.Text12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text12.AcceptsReturn = True
		Me.Text12.Multiline = True
		Me.Text12.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me.Text12.WordWrap = False
		Me.Text12.Location = New System.Drawing.Point(470, 12)
		Me.Text12.Name = "Text12"
		Me.Text12.Size = New System.Drawing.Size(418, 548)
		Me.Text12.TabIndex = 71
		'
		'Button17
		'
		Me.Button17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button17.Location = New System.Drawing.Point(470, 570)
		Me.Button17.Name = "Button17"
		Me.Button17.Size = New System.Drawing.Size(71, 60)
		Me.Button17.TabIndex = 72
		Me.Button17.Text = "Calculate Report"
		Me.Button17.UseVisualStyleBackColor = True
		'
		'Button18
		'
		Me.Button18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button18.Location = New System.Drawing.Point(547, 570)
		Me.Button18.Name = "Button18"
		Me.Button18.Size = New System.Drawing.Size(71, 60)
		Me.Button18.TabIndex = 73
		Me.Button18.Text = "Print"
		Me.Button18.UseVisualStyleBackColor = True
		'
		'Button19
		'
		Me.Button19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button19.Location = New System.Drawing.Point(624, 570)
		Me.Button19.Name = "Button19"
		Me.Button19.Size = New System.Drawing.Size(71, 60)
		Me.Button19.TabIndex = 74
		Me.Button19.Text = "Clear All"
		Me.Button19.UseVisualStyleBackColor = True
		'
		'Button20
		'
		Me.Button20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button20.Location = New System.Drawing.Point(817, 570)
		Me.Button20.Name = "Button20"
		Me.Button20.Size = New System.Drawing.Size(71, 60)
		Me.Button20.TabIndex = 75
		Me.Button20.Text = "Main Menu"
		Me.Button20.UseVisualStyleBackColor = True
		'
		'Label25
		'
		Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label25.BackColor = System.Drawing.Color.LightYellow
		Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Label25.Location = New System.Drawing.Point(520, 220)
		Me.Label25.Name = "Label25"
		Me.Label25.Size = New System.Drawing.Size(320, 60)
		Me.Label25.TabIndex = 76
		Me.Label25.Text = ""
		Me.Label25.Visible = False
		'
		'Form60
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(900, 668)
		Me.ControlBox = False
		Me.Controls.Add(Me.Label25)
		Me.Controls.Add(Me.Button20)
		Me.Controls.Add(Me.Button19)
		Me.Controls.Add(Me.Button18)
		Me.Controls.Add(Me.Button17)
		Me.Controls.Add(Me.Text12)
		Me.Controls.Add(Me.Text15)
		Me.Controls.Add(Me.Label23)
		Me.Controls.Add(Me.Combo6)
		Me.Controls.Add(Me.Label22)
		Me.Controls.Add(Me.Label21)
		Me.Controls.Add(Me.ImgUnChk7)
		Me.Controls.Add(Me.ImgChk7)
		Me.Controls.Add(Me.Label20)
		Me.Controls.Add(Me.ImgUnChk6)
		Me.Controls.Add(Me.ImgChk6)
		Me.Controls.Add(Me.Label19)
		Me.Controls.Add(Me.ImgUnChk5)
		Me.Controls.Add(Me.ImgChk5)
		Me.Controls.Add(Me.Label18)
		Me.Controls.Add(Me.Text7)
		Me.Controls.Add(Me.Label17)
		Me.Controls.Add(Me.ImgUnChk4)
		Me.Controls.Add(Me.ImgChk4)
		Me.Controls.Add(Me.Text8)
		Me.Controls.Add(Me.Label16)
		Me.Controls.Add(Me.ImgUnChk3)
		Me.Controls.Add(Me.ImgChk3)
		Me.Controls.Add(Me.Text9)
		Me.Controls.Add(Me.Label15)
		Me.Controls.Add(Me.ImgUnChk2)
		Me.Controls.Add(Me.ImgChk2)
		Me.Controls.Add(Me.Text10)
		Me.Controls.Add(Me.Label14)
		Me.Controls.Add(Me.ImgUnChk1)
		Me.Controls.Add(Me.ImgChk1)
		Me.Controls.Add(Me.Label13)
		Me.Controls.Add(Me.Text6)
		Me.Controls.Add(Me.Label12)
		Me.Controls.Add(Me.ImgUnOpt7)
		Me.Controls.Add(Me.ImgOpt7)
		Me.Controls.Add(Me.Text5)
		Me.Controls.Add(Me.Label11)
		Me.Controls.Add(Me.ImgUnOpt6)
		Me.Controls.Add(Me.ImgOpt6)
		Me.Controls.Add(Me.Text4)
		Me.Controls.Add(Me.Label10)
		Me.Controls.Add(Me.ImgUnOpt5)
		Me.Controls.Add(Me.ImgOpt5)
		Me.Controls.Add(Me.Text3)
		Me.Controls.Add(Me.Label9)
		Me.Controls.Add(Me.ImgUnOpt4)
		Me.Controls.Add(Me.ImgOpt4)
		Me.Controls.Add(Me.Text2)
		Me.Controls.Add(Me.Label8)
		Me.Controls.Add(Me.ImgUnOpt3)
		Me.Controls.Add(Me.ImgOpt3)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.Text1)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.ImgUnOpt1)
		Me.Controls.Add(Me.ImgOpt1)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.ImgUnOpt2)
		Me.Controls.Add(Me.ImgOpt2)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Button2)
		Me.Controls.Add(Me.Button1)
		Me.Controls.Add(Me.ComboBox1)
		Me.Controls.Add(Me.Text11)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.ImgUnOpt9)
		Me.Controls.Add(Me.ImgOpt9)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.ImgUnOpt8)
		Me.Controls.Add(Me.ImgOpt8)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "Form60"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Mailing List"
		CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgOpt8, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgUnOpt8, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgOpt9, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgUnOpt9, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgOpt2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgUnOpt2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgOpt1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgUnOpt1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgOpt3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgUnOpt3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgOpt4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgUnOpt4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgOpt5, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgUnOpt5, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgOpt6, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgUnOpt6, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgOpt7, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgUnOpt7, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgChk1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgUnChk1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgChk2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgUnChk2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgChk3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgUnChk3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgChk4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgUnChk4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgChk5, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgUnChk5, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgChk6, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgUnChk6, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgChk7, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgUnChk7, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
	Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents Label18 As System.Windows.Forms.Label
	Public WithEvents Label19 As System.Windows.Forms.Label
	Public WithEvents Label20 As System.Windows.Forms.Label
	Public WithEvents Label21 As System.Windows.Forms.Label
	Public WithEvents Label22 As System.Windows.Forms.Label
	Public WithEvents Label23 As System.Windows.Forms.Label
End Class
