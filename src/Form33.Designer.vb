Partial Friend Class Form33
	Inherits System.Windows.Forms.Form

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
		Me.BindingSource2 = New System.Windows.Forms.BindingSource(Me.components)
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Combo1 = New System.Windows.Forms.ComboBox()
		Me.ImgOpt1 = New System.Windows.Forms.PictureBox()
		Me.ImgUnOpt1 = New System.Windows.Forms.PictureBox()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.ImgOpt2 = New System.Windows.Forms.PictureBox()
		Me.ImgUnOpt2 = New System.Windows.Forms.PictureBox()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.ImgOpt3 = New System.Windows.Forms.PictureBox()
		Me.ImgUnOpt3 = New System.Windows.Forms.PictureBox()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.Combo5 = New System.Windows.Forms.ComboBox()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.Combo4 = New System.Windows.Forms.ComboBox()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Text2 = New System.Windows.Forms.TextBox()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Text3 = New System.Windows.Forms.TextBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Combo2 = New System.Windows.Forms.ComboBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Combo3 = New System.Windows.Forms.ComboBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Text1 = New System.Windows.Forms.TextBox()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.Text4 = New System.Windows.Forms.TextBox()
		Me.Label13 = New System.Windows.Forms.Label()
		Me.ImgChk1 = New System.Windows.Forms.PictureBox()
		Me.ImgUnChk1 = New System.Windows.Forms.PictureBox()
		Me.Text5 = New System.Windows.Forms.TextBox()
		Me.PictureBox5 = New System.Windows.Forms.PictureBox()
		Me.DataGridView1 = New System.Windows.Forms.DataGridView()
		Me.DataGridView2 = New System.Windows.Forms.DataGridView()
		Me.Button17 = New System.Windows.Forms.Button()
		Me.Button21 = New System.Windows.Forms.Button()
		Me.Button19 = New System.Windows.Forms.Button()
		Me.Button20 = New System.Windows.Forms.Button()
		Me.Button18 = New System.Windows.Forms.Button()
		Me.Button3 = New System.Windows.Forms.Button()
		Me.Button4 = New System.Windows.Forms.Button()
		Me.Button7 = New System.Windows.Forms.Button()
		Me.Button22 = New System.Windows.Forms.Button()
		Me.MonthView1 = New System.Windows.Forms.MonthCalendar()
		CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.BindingSource2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgOpt1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgUnOpt1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgOpt2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgUnOpt2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgOpt3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgUnOpt3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgChk1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgUnChk1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Location = New System.Drawing.Point(12, 15)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(100, 18)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Account:"
		'
		'Combo1
		'
		Me.Combo1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo1.Location = New System.Drawing.Point(115, 12)
		Me.Combo1.Name = "Combo1"
		Me.Combo1.Size = New System.Drawing.Size(220, 24)
		Me.Combo1.TabIndex = 1
		'
		'ImgOpt1
		'
		Me.ImgOpt1.BackColor = System.Drawing.Color.SteelBlue
		Me.ImgOpt1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ImgOpt1.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ImgOpt1.Location = New System.Drawing.Point(115, 48)
		Me.ImgOpt1.Name = "ImgOpt1"
		Me.ImgOpt1.Size = New System.Drawing.Size(16, 16)
		Me.ImgOpt1.TabIndex = 2
		Me.ImgOpt1.TabStop = False
		'
		'ImgUnOpt1
		'
		Me.ImgUnOpt1.BackColor = System.Drawing.Color.White
		Me.ImgUnOpt1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ImgUnOpt1.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ImgUnOpt1.Location = New System.Drawing.Point(115, 48)
		Me.ImgUnOpt1.Name = "ImgUnOpt1"
		Me.ImgUnOpt1.Size = New System.Drawing.Size(16, 16)
		Me.ImgUnOpt1.TabIndex = 3
		Me.ImgUnOpt1.TabStop = False
		Me.ImgUnOpt1.Visible = False
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.Color.Transparent
		Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.Location = New System.Drawing.Point(135, 47)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(80, 18)
		Me.Label8.TabIndex = 4
		Me.Label8.Text = "Withdrawal"
		'
		'ImgOpt2
		'
		Me.ImgOpt2.BackColor = System.Drawing.Color.SteelBlue
		Me.ImgOpt2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ImgOpt2.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ImgOpt2.Location = New System.Drawing.Point(218, 48)
		Me.ImgOpt2.Name = "ImgOpt2"
		Me.ImgOpt2.Size = New System.Drawing.Size(16, 16)
		Me.ImgOpt2.TabIndex = 5
		Me.ImgOpt2.TabStop = False
		Me.ImgOpt2.Visible = False
		'
		'ImgUnOpt2
		'
		Me.ImgUnOpt2.BackColor = System.Drawing.Color.White
		Me.ImgUnOpt2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ImgUnOpt2.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ImgUnOpt2.Location = New System.Drawing.Point(218, 48)
		Me.ImgUnOpt2.Name = "ImgUnOpt2"
		Me.ImgUnOpt2.Size = New System.Drawing.Size(16, 16)
		Me.ImgUnOpt2.TabIndex = 6
		Me.ImgUnOpt2.TabStop = False
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.Color.Transparent
		Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.Location = New System.Drawing.Point(238, 47)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(60, 18)
		Me.Label9.TabIndex = 7
		Me.Label9.Text = "Deposit"
		'
		'ImgOpt3
		'
		Me.ImgOpt3.BackColor = System.Drawing.Color.SteelBlue
		Me.ImgOpt3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ImgOpt3.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ImgOpt3.Location = New System.Drawing.Point(301, 48)
		Me.ImgOpt3.Name = "ImgOpt3"
		Me.ImgOpt3.Size = New System.Drawing.Size(16, 16)
		Me.ImgOpt3.TabIndex = 8
		Me.ImgOpt3.TabStop = False
		Me.ImgOpt3.Visible = False
		'
		'ImgUnOpt3
		'
		Me.ImgUnOpt3.BackColor = System.Drawing.Color.White
		Me.ImgUnOpt3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ImgUnOpt3.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ImgUnOpt3.Location = New System.Drawing.Point(301, 48)
		Me.ImgUnOpt3.Name = "ImgUnOpt3"
		Me.ImgUnOpt3.Size = New System.Drawing.Size(16, 16)
		Me.ImgUnOpt3.TabIndex = 9
		Me.ImgUnOpt3.TabStop = False
		'
		'Label10
		'
		Me.Label10.BackColor = System.Drawing.Color.Transparent
		Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.Location = New System.Drawing.Point(321, 47)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(64, 18)
		Me.Label10.TabIndex = 10
		Me.Label10.Text = "Transfer"
		'
		'Label11
		'
		Me.Label11.BackColor = System.Drawing.Color.Transparent
		Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.Location = New System.Drawing.Point(12, 79)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(100, 18)
		Me.Label11.TabIndex = 11
		Me.Label11.Text = "From Account:"
		'
		'Combo5
		'
		Me.Combo5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo5.Location = New System.Drawing.Point(115, 76)
		Me.Combo5.Name = "Combo5"
		Me.Combo5.Size = New System.Drawing.Size(220, 24)
		Me.Combo5.TabIndex = 12
		'
		'Label12
		'
		Me.Label12.BackColor = System.Drawing.Color.Transparent
		Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.Location = New System.Drawing.Point(12, 109)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(100, 18)
		Me.Label12.TabIndex = 13
		Me.Label12.Text = "To Account:"
		'
		'Combo4
		'
		Me.Combo4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo4.Location = New System.Drawing.Point(115, 106)
		Me.Combo4.Name = "Combo4"
		Me.Combo4.Size = New System.Drawing.Size(220, 24)
		Me.Combo4.TabIndex = 14
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.Color.Transparent
		Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.Location = New System.Drawing.Point(12, 139)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(100, 18)
		Me.Label5.TabIndex = 15
		Me.Label5.Text = "Check #:"
		'
		'Text2
		'
		Me.Text2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text2.Location = New System.Drawing.Point(115, 136)
		Me.Text2.Name = "Text2"
		Me.Text2.Size = New System.Drawing.Size(220, 23)
		Me.Text2.TabIndex = 16
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.Color.Transparent
		Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.Location = New System.Drawing.Point(12, 169)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(100, 18)
		Me.Label6.TabIndex = 17
		Me.Label6.Text = "Date:"
		'
		'Text3
		'
		Me.Text3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text3.Location = New System.Drawing.Point(115, 166)
		Me.Text3.Name = "Text3"
		Me.Text3.Size = New System.Drawing.Size(220, 23)
		Me.Text3.TabIndex = 18
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.Location = New System.Drawing.Point(12, 199)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(100, 18)
		Me.Label2.TabIndex = 19
		Me.Label2.Text = "Payee:"
		'
		'Combo2
		'
		Me.Combo2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo2.Location = New System.Drawing.Point(115, 196)
		Me.Combo2.Name = "Combo2"
		Me.Combo2.Size = New System.Drawing.Size(220, 24)
		Me.Combo2.TabIndex = 20
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.Location = New System.Drawing.Point(12, 229)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(100, 18)
		Me.Label3.TabIndex = 21
		Me.Label3.Text = "Category:"
		'
		'Combo3
		'
		Me.Combo3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo3.Location = New System.Drawing.Point(115, 226)
		Me.Combo3.Name = "Combo3"
		Me.Combo3.Size = New System.Drawing.Size(220, 24)
		Me.Combo3.TabIndex = 22
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.Location = New System.Drawing.Point(12, 259)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(100, 18)
		Me.Label4.TabIndex = 23
		Me.Label4.Text = "Description:"
		'
		'Text1
		'
		Me.Text1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text1.Location = New System.Drawing.Point(115, 256)
		Me.Text1.Name = "Text1"
		Me.Text1.Size = New System.Drawing.Size(220, 23)
		Me.Text1.TabIndex = 24
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.Color.Transparent
		Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.Location = New System.Drawing.Point(12, 289)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(100, 18)
		Me.Label7.TabIndex = 25
		Me.Label7.Text = "Amount:"
		'
		'Text4
		'
		Me.Text4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text4.Location = New System.Drawing.Point(115, 286)
		Me.Text4.Name = "Text4"
		Me.Text4.Size = New System.Drawing.Size(220, 23)
		Me.Text4.TabIndex = 26
		'
		'Label13
		'
		Me.Label13.BackColor = System.Drawing.Color.Transparent
		Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.Location = New System.Drawing.Point(12, 319)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(100, 18)
		Me.Label13.TabIndex = 27
		Me.Label13.Text = "Cleared:"
		'
		'ImgChk1
		'
		Me.ImgChk1.BackColor = System.Drawing.Color.SteelBlue
		Me.ImgChk1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ImgChk1.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ImgChk1.Location = New System.Drawing.Point(115, 319)
		Me.ImgChk1.Name = "ImgChk1"
		Me.ImgChk1.Size = New System.Drawing.Size(16, 16)
		Me.ImgChk1.TabIndex = 28
		Me.ImgChk1.TabStop = False
		Me.ImgChk1.Visible = False
		'
		'ImgUnChk1
		'
		Me.ImgUnChk1.BackColor = System.Drawing.Color.White
		Me.ImgUnChk1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ImgUnChk1.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ImgUnChk1.Location = New System.Drawing.Point(115, 319)
		Me.ImgUnChk1.Name = "ImgUnChk1"
		Me.ImgUnChk1.Size = New System.Drawing.Size(16, 16)
		Me.ImgUnChk1.TabIndex = 29
		Me.ImgUnChk1.TabStop = False
		'
		'Text5
		'
		Me.Text5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text5.ReadOnly = True
		Me.Text5.Location = New System.Drawing.Point(115, 346)
		Me.Text5.Name = "Text5"
		Me.Text5.Size = New System.Drawing.Size(220, 23)
		Me.Text5.TabIndex = 30
		Me.Text5.Visible = False
		'
		'PictureBox5
		'
		Me.PictureBox5.Location = New System.Drawing.Point(12, 346)
		Me.PictureBox5.Name = "PictureBox5"
		Me.PictureBox5.Size = New System.Drawing.Size(16, 16)
		Me.PictureBox5.TabIndex = 31
		Me.PictureBox5.TabStop = False
		Me.PictureBox5.Visible = False
		'
		'DataGridView1
		'
		Me.DataGridView1.AllowUserToAddRows = False
		Me.DataGridView1.AllowUserToDeleteRows = False
		Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
		Me.DataGridView1.MultiSelect = False
		Me.DataGridView1.ReadOnly = True
		Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
		Me.DataGridView1.Location = New System.Drawing.Point(390, 12)
		Me.DataGridView1.Name = "DataGridView1"
		Me.DataGridView1.Size = New System.Drawing.Size(558, 480)
		Me.DataGridView1.TabIndex = 32
		'
		'DataGridView2
		'
		Me.DataGridView2.AllowUserToAddRows = False
		Me.DataGridView2.AllowUserToDeleteRows = False
		Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.DataGridView2.Location = New System.Drawing.Point(390, 12)
		Me.DataGridView2.Name = "DataGridView2"
		Me.DataGridView2.Size = New System.Drawing.Size(558, 480)
		Me.DataGridView2.TabIndex = 33
		Me.DataGridView2.Visible = False
		'
		'Button17
		'
		Me.Button17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button17.Location = New System.Drawing.Point(12, 500)
		Me.Button17.Name = "Button17"
		Me.Button17.Size = New System.Drawing.Size(71, 60)
		Me.Button17.TabIndex = 40
		Me.Button17.Text = "Clear"
		Me.Button17.UseVisualStyleBackColor = True
		'
		'Button21
		'
		Me.Button21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button21.Location = New System.Drawing.Point(89, 500)
		Me.Button21.Name = "Button21"
		Me.Button21.Size = New System.Drawing.Size(71, 60)
		Me.Button21.TabIndex = 41
		Me.Button21.Text = "Save"
		Me.Button21.UseVisualStyleBackColor = True
		'
		'Button19
		'
		Me.Button19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button19.Location = New System.Drawing.Point(166, 500)
		Me.Button19.Name = "Button19"
		Me.Button19.Size = New System.Drawing.Size(71, 60)
		Me.Button19.TabIndex = 42
		Me.Button19.Text = "Edit"
		Me.Button19.UseVisualStyleBackColor = True
		'
		'Button20
		'
		Me.Button20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button20.Location = New System.Drawing.Point(243, 500)
		Me.Button20.Name = "Button20"
		Me.Button20.Size = New System.Drawing.Size(71, 60)
		Me.Button20.TabIndex = 43
		Me.Button20.Text = "Cancel Edit"
		Me.Button20.UseVisualStyleBackColor = True
		'
		'Button18
		'
		Me.Button18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button18.Location = New System.Drawing.Point(320, 500)
		Me.Button18.Name = "Button18"
		Me.Button18.Size = New System.Drawing.Size(71, 60)
		Me.Button18.TabIndex = 44
		Me.Button18.Text = "Delete Entry"
		Me.Button18.UseVisualStyleBackColor = True
		'
		'Button3
		'
		Me.Button3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button3.Location = New System.Drawing.Point(397, 500)
		Me.Button3.Name = "Button3"
		Me.Button3.Size = New System.Drawing.Size(71, 60)
		Me.Button3.TabIndex = 45
		Me.Button3.Text = "Mark Cleared"
		Me.Button3.UseVisualStyleBackColor = True
		'
		'Button4
		'
		Me.Button4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button4.Location = New System.Drawing.Point(474, 500)
		Me.Button4.Name = "Button4"
		Me.Button4.Size = New System.Drawing.Size(71, 60)
		Me.Button4.TabIndex = 46
		Me.Button4.Text = "Unmark Cleared"
		Me.Button4.UseVisualStyleBackColor = True
		'
		'Button7
		'
		Me.Button7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button7.Location = New System.Drawing.Point(551, 500)
		Me.Button7.Name = "Button7"
		Me.Button7.Size = New System.Drawing.Size(71, 60)
		Me.Button7.TabIndex = 47
		Me.Button7.Text = "Reports"
		Me.Button7.UseVisualStyleBackColor = True
		'
		'Button22
		'
		Me.Button22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button22.Location = New System.Drawing.Point(877, 500)
		Me.Button22.Name = "Button22"
		Me.Button22.Size = New System.Drawing.Size(71, 60)
		Me.Button22.TabIndex = 48
		Me.Button22.Text = "Main Menu"
		Me.Button22.UseVisualStyleBackColor = True
		'
		'MonthView1
		'
		Me.MonthView1.Location = New System.Drawing.Point(115, 190)
		Me.MonthView1.Name = "MonthView1"
		Me.MonthView1.TabIndex = 50
		Me.MonthView1.Visible = False
		'
		'Form33
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(960, 600)
		Me.ControlBox = False
		Me.Controls.Add(Me.MonthView1)
		Me.Controls.Add(Me.Button22)
		Me.Controls.Add(Me.Button7)
		Me.Controls.Add(Me.Button4)
		Me.Controls.Add(Me.Button3)
		Me.Controls.Add(Me.Button18)
		Me.Controls.Add(Me.Button20)
		Me.Controls.Add(Me.Button19)
		Me.Controls.Add(Me.Button21)
		Me.Controls.Add(Me.Button17)
		Me.Controls.Add(Me.DataGridView2)
		Me.Controls.Add(Me.DataGridView1)
		Me.Controls.Add(Me.PictureBox5)
		Me.Controls.Add(Me.Text5)
		Me.Controls.Add(Me.ImgUnChk1)
		Me.Controls.Add(Me.ImgChk1)
		Me.Controls.Add(Me.Label13)
		Me.Controls.Add(Me.Text4)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.Text1)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Combo3)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Combo2)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Text3)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.Text2)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Combo4)
		Me.Controls.Add(Me.Label12)
		Me.Controls.Add(Me.Combo5)
		Me.Controls.Add(Me.Label11)
		Me.Controls.Add(Me.Label10)
		Me.Controls.Add(Me.ImgUnOpt3)
		Me.Controls.Add(Me.ImgOpt3)
		Me.Controls.Add(Me.Label9)
		Me.Controls.Add(Me.ImgUnOpt2)
		Me.Controls.Add(Me.ImgOpt2)
		Me.Controls.Add(Me.Label8)
		Me.Controls.Add(Me.ImgUnOpt1)
		Me.Controls.Add(Me.ImgOpt1)
		Me.Controls.Add(Me.Combo1)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "Form33"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Accounting Register"
		CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.BindingSource2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgOpt1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgUnOpt1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgOpt2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgUnOpt2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgOpt3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgUnOpt3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgChk1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgUnChk1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
End Class
