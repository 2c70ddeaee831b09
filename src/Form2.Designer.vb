<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
	Inherits System.Windows.Forms.Form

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
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Text1 = New System.Windows.Forms.TextBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Text2 = New System.Windows.Forms.TextBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Combo1 = New System.Windows.Forms.ComboBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Text3 = New System.Windows.Forms.TextBox()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Text4 = New System.Windows.Forms.TextBox()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Text5 = New System.Windows.Forms.TextBox()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.Text6 = New System.Windows.Forms.TextBox()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.Combo2 = New System.Windows.Forms.ComboBox()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.Text7 = New System.Windows.Forms.TextBox()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.Text9 = New System.Windows.Forms.TextBox()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.Text10 = New System.Windows.Forms.TextBox()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.Text11 = New System.Windows.Forms.TextBox()
		Me.Label13 = New System.Windows.Forms.Label()
		Me.Text12 = New System.Windows.Forms.TextBox()
		Me.CheckBox1 = New System.Windows.Forms.CheckBox()
		Me.CheckBox2 = New System.Windows.Forms.CheckBox()
		Me.Text8 = New System.Windows.Forms.TextBox()
		Me.CheckBox3 = New System.Windows.Forms.CheckBox()
		Me.CheckBox4 = New System.Windows.Forms.CheckBox()
		Me.CheckBox5 = New System.Windows.Forms.CheckBox()
		Me.CheckBox6 = New System.Windows.Forms.CheckBox()
		Me.Label14 = New System.Windows.Forms.Label()
		Me.Text13 = New System.Windows.Forms.TextBox()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.Text14 = New System.Windows.Forms.TextBox()
		Me.Button17 = New System.Windows.Forms.Button()
		Me.Button18 = New System.Windows.Forms.Button()
		Me.Button12 = New System.Windows.Forms.Button()
		Me.SuspendLayout()
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(8, 12)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(150, 20)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Item ID / barcode:"
		'
		'Text1
		'
		Me.Text1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text1.Location = New System.Drawing.Point(160, 10)
		Me.Text1.Name = "Text1"
		Me.Text1.Size = New System.Drawing.Size(230, 23)
		Me.Text1.TabIndex = 1
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(8, 40)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(150, 20)
		Me.Label2.TabIndex = 2
		Me.Label2.Text = "Description:"
		'
		'Text2
		'
		Me.Text2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text2.Location = New System.Drawing.Point(160, 38)
		Me.Text2.Name = "Text2"
		Me.Text2.Size = New System.Drawing.Size(230, 23)
		Me.Text2.TabIndex = 3
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(8, 68)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(150, 20)
		Me.Label3.TabIndex = 4
		Me.Label3.Text = "Class:"
		'
		'Combo1
		'
		Me.Combo1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo1.Location = New System.Drawing.Point(160, 66)
		Me.Combo1.Name = "Combo1"
		Me.Combo1.Size = New System.Drawing.Size(230, 24)
		Me.Combo1.TabIndex = 5
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(8, 96)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(150, 20)
		Me.Label4.TabIndex = 6
		Me.Label4.Text = "Supply price (cost):"
		'
		'Text3
		'
		Me.Text3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text3.Location = New System.Drawing.Point(160, 94)
		Me.Text3.Name = "Text3"
		Me.Text3.Size = New System.Drawing.Size(230, 23)
		Me.Text3.TabIndex = 7
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(8, 124)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(150, 20)
		Me.Label5.TabIndex = 8
		Me.Label5.Text = "Markup (%):"
		'
		'Text4
		'
		Me.Text4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text4.Location = New System.Drawing.Point(160, 122)
		Me.Text4.Name = "Text4"
		Me.Text4.Size = New System.Drawing.Size(230, 23)
		Me.Text4.TabIndex = 9
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(8, 152)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(150, 20)
		Me.Label6.TabIndex = 10
		Me.Label6.Text = "Stock quantity:"
		'
		'Text5
		'
		Me.Text5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text5.Location = New System.Drawing.Point(160, 150)
		Me.Text5.Name = "Text5"
		Me.Text5.Size = New System.Drawing.Size(230, 23)
		Me.Text5.TabIndex = 11
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(8, 180)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(150, 20)
		Me.Label7.TabIndex = 12
		Me.Label7.Text = "Estimated shipping:"
		'
		'Text6
		'
		Me.Text6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text6.Location = New System.Drawing.Point(160, 178)
		Me.Text6.Name = "Text6"
		Me.Text6.Size = New System.Drawing.Size(230, 23)
		Me.Text6.TabIndex = 13
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(8, 208)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(150, 20)
		Me.Label8.TabIndex = 14
		Me.Label8.Text = "Supplier ID:"
		'
		'Combo2
		'
		Me.Combo2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo2.Location = New System.Drawing.Point(160, 206)
		Me.Combo2.Name = "Combo2"
		Me.Combo2.Size = New System.Drawing.Size(230, 24)
		Me.Combo2.TabIndex = 15
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(8, 236)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(150, 20)
		Me.Label9.TabIndex = 16
		Me.Label9.Text = "Commission (%):"
		'
		'Text7
		'
		Me.Text7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text7.Location = New System.Drawing.Point(160, 234)
		Me.Text7.Name = "Text7"
		Me.Text7.Size = New System.Drawing.Size(230, 23)
		Me.Text7.TabIndex = 17
		'
		'Label10
		'
		Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(8, 264)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(150, 20)
		Me.Label10.TabIndex = 18
		Me.Label10.Text = "Item picture (file):"
		'
		'Text9
		'
		Me.Text9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text9.Location = New System.Drawing.Point(160, 262)
		Me.Text9.Name = "Text9"
		Me.Text9.Size = New System.Drawing.Size(230, 23)
		Me.Text9.TabIndex = 19
		'
		'Label11
		'
		Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(410, 14)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(130, 20)
		Me.Label11.TabIndex = 20
		Me.Label11.Text = "Class tax (%):"
		'
		'Text10
		'
		Me.Text10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text10.Location = New System.Drawing.Point(550, 10)
		Me.Text10.Name = "Text10"
		Me.Text10.Size = New System.Drawing.Size(80, 23)
		Me.Text10.TabIndex = 21
		'
		'Label12
		'
		Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(410, 42)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(130, 20)
		Me.Label12.TabIndex = 22
		Me.Label12.Text = "Class tax 2 (%):"
		'
		'Text11
		'
		Me.Text11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text11.Location = New System.Drawing.Point(550, 38)
		Me.Text11.Name = "Text11"
		Me.Text11.Size = New System.Drawing.Size(80, 23)
		Me.Text11.TabIndex = 23
		'
		'Label13
		'
		Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(410, 70)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(130, 20)
		Me.Label13.TabIndex = 24
		Me.Label13.Text = "Class warranty (%):"
		'
		'Text12
		'
		Me.Text12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text12.Location = New System.Drawing.Point(550, 66)
		Me.Text12.Name = "Text12"
		Me.Text12.Size = New System.Drawing.Size(80, 23)
		Me.Text12.TabIndex = 25
		'
		'CheckBox1
		'
		Me.CheckBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.CheckBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckBox1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckBox1.Location = New System.Drawing.Point(410, 100)
		Me.CheckBox1.Name = "CheckBox1"
		Me.CheckBox1.Size = New System.Drawing.Size(220, 20)
		Me.CheckBox1.TabIndex = 26
		Me.CheckBox1.Text = "Do not track quantity"
		Me.CheckBox1.UseVisualStyleBackColor = False
		'
		'CheckBox2
		'
		Me.CheckBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.CheckBox2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckBox2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckBox2.Location = New System.Drawing.Point(410, 124)
		Me.CheckBox2.Name = "CheckBox2"
		Me.CheckBox2.Size = New System.Drawing.Size(220, 20)
		Me.CheckBox2.TabIndex = 27
		Me.CheckBox2.Text = "Low stock alert at:"
		Me.CheckBox2.UseVisualStyleBackColor = False
		'
		'Text8
		'
		Me.Text8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text8.Location = New System.Drawing.Point(550, 122)
		Me.Text8.Name = "Text8"
		Me.Text8.Size = New System.Drawing.Size(80, 23)
		Me.Text8.TabIndex = 28
		'
		'CheckBox3
		'
		Me.CheckBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.CheckBox3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckBox3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckBox3.Location = New System.Drawing.Point(410, 152)
		Me.CheckBox3.Name = "CheckBox3"
		Me.CheckBox3.Size = New System.Drawing.Size(220, 20)
		Me.CheckBox3.TabIndex = 29
		Me.CheckBox3.Text = "Special order"
		Me.CheckBox3.UseVisualStyleBackColor = False
		'
		'CheckBox4
		'
		Me.CheckBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.CheckBox4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckBox4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckBox4.Location = New System.Drawing.Point(410, 176)
		Me.CheckBox4.Name = "CheckBox4"
		Me.CheckBox4.Size = New System.Drawing.Size(220, 20)
		Me.CheckBox4.TabIndex = 30
		Me.CheckBox4.Text = "Weighed item"
		Me.CheckBox4.UseVisualStyleBackColor = False
		'
		'CheckBox5
		'
		Me.CheckBox5.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.CheckBox5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckBox5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckBox5.Location = New System.Drawing.Point(410, 200)
		Me.CheckBox5.Name = "CheckBox5"
		Me.CheckBox5.Size = New System.Drawing.Size(220, 20)
		Me.CheckBox5.TabIndex = 31
		Me.CheckBox5.Text = "Track serial numbers"
		Me.CheckBox5.UseVisualStyleBackColor = False
		'
		'CheckBox6
		'
		Me.CheckBox6.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.CheckBox6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckBox6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckBox6.Location = New System.Drawing.Point(410, 224)
		Me.CheckBox6.Name = "CheckBox6"
		Me.CheckBox6.Size = New System.Drawing.Size(220, 20)
		Me.CheckBox6.TabIndex = 32
		Me.CheckBox6.Text = "Member package"
		Me.CheckBox6.UseVisualStyleBackColor = False
		'
		'Label14
		'
		Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.Location = New System.Drawing.Point(410, 252)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(130, 20)
		Me.Label14.TabIndex = 33
		Me.Label14.Text = "Based on:"
		'
		'Text13
		'
		Me.Text13.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text13.Location = New System.Drawing.Point(550, 248)
		Me.Text13.Name = "Text13"
		Me.Text13.Size = New System.Drawing.Size(80, 23)
		Me.Text13.TabIndex = 34
		'
		'Label15
		'
		Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(410, 280)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(130, 20)
		Me.Label15.TabIndex = 35
		Me.Label15.Text = "Expires:"
		'
		'Text14
		'
		Me.Text14.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text14.Location = New System.Drawing.Point(550, 276)
		Me.Text14.Name = "Text14"
		Me.Text14.Size = New System.Drawing.Size(80, 23)
		Me.Text14.TabIndex = 36
		'
		'Button17
		'
		Me.Button17.BackgroundImage = My.Resources.Button5
		Me.Button17.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.Button17.FlatAppearance.BorderSize = 0
		Me.Button17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button17.ForeColor = System.Drawing.Color.White
		Me.Button17.Location = New System.Drawing.Point(8, 310)
		Me.Button17.Name = "Button17"
		Me.Button17.Size = New System.Drawing.Size(71, 60)
		Me.Button17.TabIndex = 37
		Me.Button17.Text = "Save"
		Me.Button17.UseVisualStyleBackColor = True
		'
		'Button18
		'
		Me.Button18.BackgroundImage = My.Resources.Button5
		Me.Button18.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.Button18.FlatAppearance.BorderSize = 0
		Me.Button18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button18.ForeColor = System.Drawing.Color.White
		Me.Button18.Location = New System.Drawing.Point(86, 310)
		Me.Button18.Name = "Button18"
		Me.Button18.Size = New System.Drawing.Size(71, 60)
		Me.Button18.TabIndex = 38
		Me.Button18.Text = "Clear"
		Me.Button18.UseVisualStyleBackColor = True
		'
		'Button12
		'
		Me.Button12.BackgroundImage = My.Resources.Button5
		Me.Button12.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.Button12.FlatAppearance.BorderSize = 0
		Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button12.ForeColor = System.Drawing.Color.White
		Me.Button12.Location = New System.Drawing.Point(559, 310)
		Me.Button12.Name = "Button12"
		Me.Button12.Size = New System.Drawing.Size(71, 60)
		Me.Button12.TabIndex = 39
		Me.Button12.Text = "Main Menu"
		Me.Button12.UseVisualStyleBackColor = True
		'
		'Form2
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(640, 376)
		Me.ControlBox = False
		Me.Controls.Add(Me.Button12)
		Me.Controls.Add(Me.Button18)
		Me.Controls.Add(Me.Button17)
		Me.Controls.Add(Me.Text14)
		Me.Controls.Add(Me.Label15)
		Me.Controls.Add(Me.Text13)
		Me.Controls.Add(Me.Label14)
		Me.Controls.Add(Me.CheckBox6)
		Me.Controls.Add(Me.CheckBox5)
		Me.Controls.Add(Me.CheckBox4)
		Me.Controls.Add(Me.CheckBox3)
		Me.Controls.Add(Me.Text8)
		Me.Controls.Add(Me.CheckBox2)
		Me.Controls.Add(Me.CheckBox1)
		Me.Controls.Add(Me.Text12)
		Me.Controls.Add(Me.Label13)
		Me.Controls.Add(Me.Text11)
		Me.Controls.Add(Me.Label12)
		Me.Controls.Add(Me.Text10)
		Me.Controls.Add(Me.Label11)
		Me.Controls.Add(Me.Text9)
		Me.Controls.Add(Me.Label10)
		Me.Controls.Add(Me.Text7)
		Me.Controls.Add(Me.Label9)
		Me.Controls.Add(Me.Combo2)
		Me.Controls.Add(Me.Label8)
		Me.Controls.Add(Me.Text6)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.Text5)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.Text4)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Text3)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Combo1)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Text2)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Text1)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(125, 57)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "Form2"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Inventory Item"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Text1 As System.Windows.Forms.TextBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Text2 As System.Windows.Forms.TextBox
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Combo1 As System.Windows.Forms.ComboBox
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Text3 As System.Windows.Forms.TextBox
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Text4 As System.Windows.Forms.TextBox
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents Text5 As System.Windows.Forms.TextBox
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents Text6 As System.Windows.Forms.TextBox
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents Combo2 As System.Windows.Forms.ComboBox
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents Text7 As System.Windows.Forms.TextBox
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents Text9 As System.Windows.Forms.TextBox
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents Text10 As System.Windows.Forms.TextBox
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents Text11 As System.Windows.Forms.TextBox
	Friend WithEvents Label13 As System.Windows.Forms.Label
	Friend WithEvents Text12 As System.Windows.Forms.TextBox
	Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
	Friend WithEvents Text8 As System.Windows.Forms.TextBox
	Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
	Friend WithEvents Label14 As System.Windows.Forms.Label
	Friend WithEvents Text13 As System.Windows.Forms.TextBox
	Friend WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents Text14 As System.Windows.Forms.TextBox
	Friend WithEvents Button17 As System.Windows.Forms.Button
	Friend WithEvents Button18 As System.Windows.Forms.Button
	Friend WithEvents Button12 As System.Windows.Forms.Button
End Class
