<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form17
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
		Me.Text3 = New System.Windows.Forms.TextBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Text4 = New System.Windows.Forms.TextBox()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Text5 = New System.Windows.Forms.TextBox()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Text6 = New System.Windows.Forms.TextBox()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.Text7 = New System.Windows.Forms.TextBox()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.Text8 = New System.Windows.Forms.TextBox()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.Text9 = New System.Windows.Forms.TextBox()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.Text10 = New System.Windows.Forms.TextBox()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.Text11 = New System.Windows.Forms.TextBox()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.Text12 = New System.Windows.Forms.TextBox()
		Me.Label13 = New System.Windows.Forms.Label()
		Me.Text13 = New System.Windows.Forms.TextBox()
		Me.Label14 = New System.Windows.Forms.Label()
		Me.Text14 = New System.Windows.Forms.TextBox()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.Text15 = New System.Windows.Forms.TextBox()
		Me.Label16 = New System.Windows.Forms.Label()
		Me.Text16 = New System.Windows.Forms.TextBox()
		Me.Label17 = New System.Windows.Forms.Label()
		Me.Text17 = New System.Windows.Forms.TextBox()
		Me.Label18 = New System.Windows.Forms.Label()
		Me.Text18 = New System.Windows.Forms.TextBox()
		Me.Label19 = New System.Windows.Forms.Label()
		Me.Text19 = New System.Windows.Forms.TextBox()
		Me.CheckBox15 = New System.Windows.Forms.CheckBox()
		Me.CheckBox16 = New System.Windows.Forms.CheckBox()
		Me.Label20 = New System.Windows.Forms.Label()
		Me.CheckBox1 = New System.Windows.Forms.CheckBox()
		Me.CheckBox2 = New System.Windows.Forms.CheckBox()
		Me.CheckBox3 = New System.Windows.Forms.CheckBox()
		Me.CheckBox4 = New System.Windows.Forms.CheckBox()
		Me.CheckBox5 = New System.Windows.Forms.CheckBox()
		Me.CheckBox6 = New System.Windows.Forms.CheckBox()
		Me.CheckBox7 = New System.Windows.Forms.CheckBox()
		Me.CheckBox8 = New System.Windows.Forms.CheckBox()
		Me.CheckBox9 = New System.Windows.Forms.CheckBox()
		Me.CheckBox10 = New System.Windows.Forms.CheckBox()
		Me.CheckBox11 = New System.Windows.Forms.CheckBox()
		Me.CheckBox12 = New System.Windows.Forms.CheckBox()
		Me.CheckBox13 = New System.Windows.Forms.CheckBox()
		Me.CheckBox14 = New System.Windows.Forms.CheckBox()
		Me.Button17 = New System.Windows.Forms.Button()
		Me.Button18 = New System.Windows.Forms.Button()
		Me.Button19 = New System.Windows.Forms.Button()
		Me.Button21 = New System.Windows.Forms.Button()
		Me.Button20 = New System.Windows.Forms.Button()
		Me.Button12 = New System.Windows.Forms.Button()
		Me.SuspendLayout()
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(8, 10)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(130, 20)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Employee number:"
		'
		'Text1
		'
		Me.Text1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text1.Location = New System.Drawing.Point(140, 8)
		Me.Text1.Name = "Text1"
		Me.Text1.Size = New System.Drawing.Size(220, 23)
		Me.Text1.TabIndex = 1
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(8, 36)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(130, 20)
		Me.Label2.TabIndex = 2
		Me.Label2.Text = "First name:"
		'
		'Text2
		'
		Me.Text2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text2.Location = New System.Drawing.Point(140, 34)
		Me.Text2.Name = "Text2"
		Me.Text2.Size = New System.Drawing.Size(220, 23)
		Me.Text2.TabIndex = 3
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(8, 62)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(130, 20)
		Me.Label3.TabIndex = 4
		Me.Label3.Text = "Last name:"
		'
		'Text3
		'
		Me.Text3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text3.Location = New System.Drawing.Point(140, 60)
		Me.Text3.Name = "Text3"
		Me.Text3.Size = New System.Drawing.Size(220, 23)
		Me.Text3.TabIndex = 5
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(8, 88)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(130, 20)
		Me.Label4.TabIndex = 6
		Me.Label4.Text = "Password:"
		'
		'Text4
		'
		Me.Text4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text4.Location = New System.Drawing.Point(140, 86)
		Me.Text4.Name = "Text4"
		Me.Text4.Size = New System.Drawing.Size(220, 23)
		Me.Text4.TabIndex = 7
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(8, 114)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(130, 20)
		Me.Label5.TabIndex = 8
		Me.Label5.Text = "Pay rate:"
		'
		'Text5
		'
		Me.Text5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text5.Location = New System.Drawing.Point(140, 112)
		Me.Text5.Name = "Text5"
		Me.Text5.Size = New System.Drawing.Size(220, 23)
		Me.Text5.TabIndex = 9
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(8, 140)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(130, 20)
		Me.Label6.TabIndex = 10
		Me.Label6.Text = "Deduction 1:"
		'
		'Text6
		'
		Me.Text6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text6.Location = New System.Drawing.Point(140, 138)
		Me.Text6.Name = "Text6"
		Me.Text6.Size = New System.Drawing.Size(220, 23)
		Me.Text6.TabIndex = 11
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(8, 166)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(130, 20)
		Me.Label7.TabIndex = 12
		Me.Label7.Text = "Deduction 2:"
		'
		'Text7
		'
		Me.Text7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text7.Location = New System.Drawing.Point(140, 164)
		Me.Text7.Name = "Text7"
		Me.Text7.Size = New System.Drawing.Size(220, 23)
		Me.Text7.TabIndex = 13
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(8, 192)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(130, 20)
		Me.Label8.TabIndex = 14
		Me.Label8.Text = "Deduction 3:"
		'
		'Text8
		'
		Me.Text8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text8.Location = New System.Drawing.Point(140, 190)
		Me.Text8.Name = "Text8"
		Me.Text8.Size = New System.Drawing.Size(220, 23)
		Me.Text8.TabIndex = 15
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(8, 218)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(130, 20)
		Me.Label9.TabIndex = 16
		Me.Label9.Text = "Deduction notes:"
		'
		'Text9
		'
		Me.Text9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text9.Location = New System.Drawing.Point(140, 216)
		Me.Text9.Name = "Text9"
		Me.Text9.Size = New System.Drawing.Size(220, 23)
		Me.Text9.TabIndex = 17
		'
		'Label10
		'
		Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(8, 244)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(130, 20)
		Me.Label10.TabIndex = 18
		Me.Label10.Text = "Street:"
		'
		'Text10
		'
		Me.Text10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text10.Location = New System.Drawing.Point(140, 242)
		Me.Text10.Name = "Text10"
		Me.Text10.Size = New System.Drawing.Size(220, 23)
		Me.Text10.TabIndex = 19
		'
		'Label11
		'
		Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(8, 270)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(130, 20)
		Me.Label11.TabIndex = 20
		Me.Label11.Text = "City:"
		'
		'Text11
		'
		Me.Text11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text11.Location = New System.Drawing.Point(140, 268)
		Me.Text11.Name = "Text11"
		Me.Text11.Size = New System.Drawing.Size(220, 23)
		Me.Text11.TabIndex = 21
		'
		'Label12
		'
		Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(8, 296)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(130, 20)
		Me.Label12.TabIndex = 22
		Me.Label12.Text = "State:"
		'
		'Text12
		'
		Me.Text12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text12.Location = New System.Drawing.Point(140, 294)
		Me.Text12.Name = "Text12"
		Me.Text12.Size = New System.Drawing.Size(220, 23)
		Me.Text12.TabIndex = 23
		'
		'Label13
		'
		Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(8, 322)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(130, 20)
		Me.Label13.TabIndex = 24
		Me.Label13.Text = "Zip:"
		'
		'Text13
		'
		Me.Text13.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text13.Location = New System.Drawing.Point(140, 320)
		Me.Text13.Name = "Text13"
		Me.Text13.Size = New System.Drawing.Size(220, 23)
		Me.Text13.TabIndex = 25
		'
		'Label14
		'
		Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.Location = New System.Drawing.Point(8, 348)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(130, 20)
		Me.Label14.TabIndex = 26
		Me.Label14.Text = "Home phone:"
		'
		'Text14
		'
		Me.Text14.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text14.Location = New System.Drawing.Point(140, 346)
		Me.Text14.Name = "Text14"
		Me.Text14.Size = New System.Drawing.Size(220, 23)
		Me.Text14.TabIndex = 27
		'
		'Label15
		'
		Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(8, 374)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(130, 20)
		Me.Label15.TabIndex = 28
		Me.Label15.Text = "Cell phone:"
		'
		'Text15
		'
		Me.Text15.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text15.Location = New System.Drawing.Point(140, 372)
		Me.Text15.Name = "Text15"
		Me.Text15.Size = New System.Drawing.Size(220, 23)
		Me.Text15.TabIndex = 29
		'
		'Label16
		'
		Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label16.Location = New System.Drawing.Point(8, 400)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(130, 20)
		Me.Label16.TabIndex = 30
		Me.Label16.Text = "Hire date:"
		'
		'Text16
		'
		Me.Text16.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text16.Location = New System.Drawing.Point(140, 398)
		Me.Text16.Name = "Text16"
		Me.Text16.Size = New System.Drawing.Size(220, 23)
		Me.Text16.TabIndex = 31
		'
		'Label17
		'
		Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label17.Location = New System.Drawing.Point(8, 426)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(130, 20)
		Me.Label17.TabIndex = 32
		Me.Label17.Text = "Birth date:"
		'
		'Text17
		'
		Me.Text17.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text17.Location = New System.Drawing.Point(140, 424)
		Me.Text17.Name = "Text17"
		Me.Text17.Size = New System.Drawing.Size(220, 23)
		Me.Text17.TabIndex = 33
		'
		'Label18
		'
		Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label18.Location = New System.Drawing.Point(8, 452)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(130, 20)
		Me.Label18.TabIndex = 34
		Me.Label18.Text = "E-mail:"
		'
		'Text18
		'
		Me.Text18.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text18.Location = New System.Drawing.Point(140, 450)
		Me.Text18.Name = "Text18"
		Me.Text18.Size = New System.Drawing.Size(220, 23)
		Me.Text18.TabIndex = 35
		'
		'Label19
		'
		Me.Label19.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label19.Location = New System.Drawing.Point(8, 478)
		Me.Label19.Name = "Label19"
		Me.Label19.Size = New System.Drawing.Size(130, 20)
		Me.Label19.TabIndex = 36
		Me.Label19.Text = "Comments:"
		'
		'Text19
		'
		Me.Text19.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text19.Location = New System.Drawing.Point(140, 476)
		Me.Text19.Name = "Text19"
		Me.Text19.Size = New System.Drawing.Size(220, 23)
		Me.Text19.TabIndex = 37
		'
		'CheckBox15
		'
		Me.CheckBox15.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.CheckBox15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckBox15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckBox15.Location = New System.Drawing.Point(380, 8)
		Me.CheckBox15.Name = "CheckBox15"
		Me.CheckBox15.Size = New System.Drawing.Size(110, 20)
		Me.CheckBox15.TabIndex = 38
		Me.CheckBox15.Text = "Hourly"
		Me.CheckBox15.UseVisualStyleBackColor = False
		'
		'CheckBox16
		'
		Me.CheckBox16.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.CheckBox16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckBox16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckBox16.Location = New System.Drawing.Point(500, 8)
		Me.CheckBox16.Name = "CheckBox16"
		Me.CheckBox16.Size = New System.Drawing.Size(130, 20)
		Me.CheckBox16.TabIndex = 39
		Me.CheckBox16.Text = "Commission"
		Me.CheckBox16.UseVisualStyleBackColor = False
		'
		'Label20
		'
		Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label20.Location = New System.Drawing.Point(380, 36)
		Me.Label20.Name = "Label20"
		Me.Label20.Size = New System.Drawing.Size(260, 20)
		Me.Label20.TabIndex = 40
		Me.Label20.Text = "Permissions:"
		'
		'CheckBox1
		'
		Me.CheckBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.CheckBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckBox1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckBox1.Location = New System.Drawing.Point(380, 58)
		Me.CheckBox1.Name = "CheckBox1"
		Me.CheckBox1.Size = New System.Drawing.Size(260, 20)
		Me.CheckBox1.TabIndex = 41
		Me.CheckBox1.Text = "1 - Change prices"
		Me.CheckBox1.UseVisualStyleBackColor = False
		'
		'CheckBox2
		'
		Me.CheckBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.CheckBox2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckBox2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckBox2.Location = New System.Drawing.Point(380, 82)
		Me.CheckBox2.Name = "CheckBox2"
		Me.CheckBox2.Size = New System.Drawing.Size(260, 20)
		Me.CheckBox2.TabIndex = 42
		Me.CheckBox2.Text = "2 - Customer import (bcd)"
		Me.CheckBox2.UseVisualStyleBackColor = False
		'
		'CheckBox3
		'
		Me.CheckBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.CheckBox3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckBox3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckBox3.Location = New System.Drawing.Point(380, 106)
		Me.CheckBox3.Name = "CheckBox3"
		Me.CheckBox3.Size = New System.Drawing.Size(260, 20)
		Me.CheckBox3.TabIndex = 43
		Me.CheckBox3.Text = "3 - Discounts"
		Me.CheckBox3.UseVisualStyleBackColor = False
		'
		'CheckBox4
		'
		Me.CheckBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.CheckBox4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckBox4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckBox4.Location = New System.Drawing.Point(380, 130)
		Me.CheckBox4.Name = "CheckBox4"
		Me.CheckBox4.Size = New System.Drawing.Size(260, 20)
		Me.CheckBox4.TabIndex = 44
		Me.CheckBox4.Text = "4 - Paychecks"
		Me.CheckBox4.UseVisualStyleBackColor = False
		'
		'CheckBox5
		'
		Me.CheckBox5.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.CheckBox5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckBox5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckBox5.Location = New System.Drawing.Point(380, 154)
		Me.CheckBox5.Name = "CheckBox5"
		Me.CheckBox5.Size = New System.Drawing.Size(260, 20)
		Me.CheckBox5.TabIndex = 45
		Me.CheckBox5.Text = "5 - Employees"
		Me.CheckBox5.UseVisualStyleBackColor = False
		'
		'CheckBox6
		'
		Me.CheckBox6.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.CheckBox6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckBox6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckBox6.Location = New System.Drawing.Point(380, 178)
		Me.CheckBox6.Name = "CheckBox6"
		Me.CheckBox6.Size = New System.Drawing.Size(260, 20)
		Me.CheckBox6.TabIndex = 46
		Me.CheckBox6.Text = "6 - Refunds"
		Me.CheckBox6.UseVisualStyleBackColor = False
		'
		'CheckBox7
		'
		Me.CheckBox7.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.CheckBox7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckBox7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckBox7.Location = New System.Drawing.Point(380, 202)
		Me.CheckBox7.Name = "CheckBox7"
		Me.CheckBox7.Size = New System.Drawing.Size(260, 20)
		Me.CheckBox7.TabIndex = 47
		Me.CheckBox7.Text = "7 - Security"
		Me.CheckBox7.UseVisualStyleBackColor = False
		'
		'CheckBox8
		'
		Me.CheckBox8.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.CheckBox8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckBox8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckBox8.Location = New System.Drawing.Point(380, 226)
		Me.CheckBox8.Name = "CheckBox8"
		Me.CheckBox8.Size = New System.Drawing.Size(260, 20)
		Me.CheckBox8.TabIndex = 48
		Me.CheckBox8.Text = "8 - Time clock table"
		Me.CheckBox8.UseVisualStyleBackColor = False
		'
		'CheckBox9
		'
		Me.CheckBox9.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.CheckBox9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckBox9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckBox9.Location = New System.Drawing.Point(380, 250)
		Me.CheckBox9.Name = "CheckBox9"
		Me.CheckBox9.Size = New System.Drawing.Size(260, 20)
		Me.CheckBox9.TabIndex = 49
		Me.CheckBox9.Text = "9 - Open drawer"
		Me.CheckBox9.UseVisualStyleBackColor = False
		'
		'CheckBox10
		'
		Me.CheckBox10.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.CheckBox10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckBox10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckBox10.Location = New System.Drawing.Point(380, 274)
		Me.CheckBox10.Name = "CheckBox10"
		Me.CheckBox10.Size = New System.Drawing.Size(260, 20)
		Me.CheckBox10.TabIndex = 50
		Me.CheckBox10.Text = "10 - Inventory"
		Me.CheckBox10.UseVisualStyleBackColor = False
		'
		'CheckBox11
		'
		Me.CheckBox11.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.CheckBox11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckBox11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckBox11.Location = New System.Drawing.Point(380, 298)
		Me.CheckBox11.Name = "CheckBox11"
		Me.CheckBox11.Size = New System.Drawing.Size(260, 20)
		Me.CheckBox11.TabIndex = 51
		Me.CheckBox11.Text = "11 - Reports"
		Me.CheckBox11.UseVisualStyleBackColor = False
		'
		'CheckBox12
		'
		Me.CheckBox12.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.CheckBox12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckBox12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckBox12.Location = New System.Drawing.Point(380, 322)
		Me.CheckBox12.Name = "CheckBox12"
		Me.CheckBox12.Size = New System.Drawing.Size(260, 20)
		Me.CheckBox12.TabIndex = 52
		Me.CheckBox12.Text = "12 - Setup"
		Me.CheckBox12.UseVisualStyleBackColor = False
		'
		'CheckBox13
		'
		Me.CheckBox13.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.CheckBox13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckBox13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckBox13.Location = New System.Drawing.Point(380, 346)
		Me.CheckBox13.Name = "CheckBox13"
		Me.CheckBox13.Size = New System.Drawing.Size(260, 20)
		Me.CheckBox13.TabIndex = 53
		Me.CheckBox13.Text = "13 - Accounting"
		Me.CheckBox13.UseVisualStyleBackColor = False
		'
		'CheckBox14
		'
		Me.CheckBox14.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.CheckBox14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckBox14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckBox14.Location = New System.Drawing.Point(380, 370)
		Me.CheckBox14.Name = "CheckBox14"
		Me.CheckBox14.Size = New System.Drawing.Size(260, 20)
		Me.CheckBox14.TabIndex = 54
		Me.CheckBox14.Text = "14 - Bulk deletion"
		Me.CheckBox14.UseVisualStyleBackColor = False
		'
		'Button17
		'
		Me.Button17.BackgroundImage = My.Resources.Button5
		Me.Button17.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.Button17.FlatAppearance.BorderSize = 0
		Me.Button17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button17.ForeColor = System.Drawing.Color.White
		Me.Button17.Location = New System.Drawing.Point(8, 508)
		Me.Button17.Name = "Button17"
		Me.Button17.Size = New System.Drawing.Size(71, 60)
		Me.Button17.TabIndex = 55
		Me.Button17.Text = "Edit"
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
		Me.Button18.Location = New System.Drawing.Point(86, 508)
		Me.Button18.Name = "Button18"
		Me.Button18.Size = New System.Drawing.Size(71, 60)
		Me.Button18.TabIndex = 56
		Me.Button18.Text = "Add"
		Me.Button18.UseVisualStyleBackColor = True
		'
		'Button19
		'
		Me.Button19.BackgroundImage = My.Resources.Button5
		Me.Button19.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.Button19.FlatAppearance.BorderSize = 0
		Me.Button19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button19.ForeColor = System.Drawing.Color.White
		Me.Button19.Location = New System.Drawing.Point(164, 508)
		Me.Button19.Name = "Button19"
		Me.Button19.Size = New System.Drawing.Size(71, 60)
		Me.Button19.TabIndex = 57
		Me.Button19.Text = "Update"
		Me.Button19.UseVisualStyleBackColor = True
		'
		'Button21
		'
		Me.Button21.BackgroundImage = My.Resources.Button5
		Me.Button21.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.Button21.FlatAppearance.BorderSize = 0
		Me.Button21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button21.ForeColor = System.Drawing.Color.White
		Me.Button21.Location = New System.Drawing.Point(242, 508)
		Me.Button21.Name = "Button21"
		Me.Button21.Size = New System.Drawing.Size(71, 60)
		Me.Button21.TabIndex = 58
		Me.Button21.Text = "Delete"
		Me.Button21.UseVisualStyleBackColor = True
		'
		'Button20
		'
		Me.Button20.BackgroundImage = My.Resources.Button5
		Me.Button20.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.Button20.FlatAppearance.BorderSize = 0
		Me.Button20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button20.ForeColor = System.Drawing.Color.White
		Me.Button20.Location = New System.Drawing.Point(320, 508)
		Me.Button20.Name = "Button20"
		Me.Button20.Size = New System.Drawing.Size(71, 60)
		Me.Button20.TabIndex = 59
		Me.Button20.Text = "Clear All"
		Me.Button20.UseVisualStyleBackColor = True
		'
		'Button12
		'
		Me.Button12.BackgroundImage = My.Resources.Button5
		Me.Button12.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.Button12.FlatAppearance.BorderSize = 0
		Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button12.ForeColor = System.Drawing.Color.White
		Me.Button12.Location = New System.Drawing.Point(569, 508)
		Me.Button12.Name = "Button12"
		Me.Button12.Size = New System.Drawing.Size(71, 60)
		Me.Button12.TabIndex = 60
		Me.Button12.Text = "Main Menu"
		Me.Button12.UseVisualStyleBackColor = True
		'
		'Form17
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(650, 574)
		Me.ControlBox = False
		Me.Controls.Add(Me.Button12)
		Me.Controls.Add(Me.Button20)
		Me.Controls.Add(Me.Button21)
		Me.Controls.Add(Me.Button19)
		Me.Controls.Add(Me.Button18)
		Me.Controls.Add(Me.Button17)
		Me.Controls.Add(Me.CheckBox14)
		Me.Controls.Add(Me.CheckBox13)
		Me.Controls.Add(Me.CheckBox12)
		Me.Controls.Add(Me.CheckBox11)
		Me.Controls.Add(Me.CheckBox10)
		Me.Controls.Add(Me.CheckBox9)
		Me.Controls.Add(Me.CheckBox8)
		Me.Controls.Add(Me.CheckBox7)
		Me.Controls.Add(Me.CheckBox6)
		Me.Controls.Add(Me.CheckBox5)
		Me.Controls.Add(Me.CheckBox4)
		Me.Controls.Add(Me.CheckBox3)
		Me.Controls.Add(Me.CheckBox2)
		Me.Controls.Add(Me.CheckBox1)
		Me.Controls.Add(Me.Label20)
		Me.Controls.Add(Me.CheckBox16)
		Me.Controls.Add(Me.CheckBox15)
		Me.Controls.Add(Me.Text19)
		Me.Controls.Add(Me.Label19)
		Me.Controls.Add(Me.Text18)
		Me.Controls.Add(Me.Label18)
		Me.Controls.Add(Me.Text17)
		Me.Controls.Add(Me.Label17)
		Me.Controls.Add(Me.Text16)
		Me.Controls.Add(Me.Label16)
		Me.Controls.Add(Me.Text15)
		Me.Controls.Add(Me.Label15)
		Me.Controls.Add(Me.Text14)
		Me.Controls.Add(Me.Label14)
		Me.Controls.Add(Me.Text13)
		Me.Controls.Add(Me.Label13)
		Me.Controls.Add(Me.Text12)
		Me.Controls.Add(Me.Label12)
		Me.Controls.Add(Me.Text11)
		Me.Controls.Add(Me.Label11)
		Me.Controls.Add(Me.Text10)
		Me.Controls.Add(Me.Label10)
		Me.Controls.Add(Me.Text9)
		Me.Controls.Add(Me.Label9)
		Me.Controls.Add(Me.Text8)
		Me.Controls.Add(Me.Label8)
		Me.Controls.Add(Me.Text7)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.Text6)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.Text5)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Text4)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Text3)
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
		Me.Name = "Form17"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Edit Employees"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Text1 As System.Windows.Forms.TextBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Text2 As System.Windows.Forms.TextBox
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Text3 As System.Windows.Forms.TextBox
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Text4 As System.Windows.Forms.TextBox
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Text5 As System.Windows.Forms.TextBox
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents Text6 As System.Windows.Forms.TextBox
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents Text7 As System.Windows.Forms.TextBox
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents Text8 As System.Windows.Forms.TextBox
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents Text9 As System.Windows.Forms.TextBox
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents Text10 As System.Windows.Forms.TextBox
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents Text11 As System.Windows.Forms.TextBox
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents Text12 As System.Windows.Forms.TextBox
	Friend WithEvents Label13 As System.Windows.Forms.Label
	Friend WithEvents Text13 As System.Windows.Forms.TextBox
	Friend WithEvents Label14 As System.Windows.Forms.Label
	Friend WithEvents Text14 As System.Windows.Forms.TextBox
	Friend WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents Text15 As System.Windows.Forms.TextBox
	Friend WithEvents Label16 As System.Windows.Forms.Label
	Friend WithEvents Text16 As System.Windows.Forms.TextBox
	Friend WithEvents Label17 As System.Windows.Forms.Label
	Friend WithEvents Text17 As System.Windows.Forms.TextBox
	Friend WithEvents Label18 As System.Windows.Forms.Label
	Friend WithEvents Text18 As System.Windows.Forms.TextBox
	Friend WithEvents Label19 As System.Windows.Forms.Label
	Friend WithEvents Text19 As System.Windows.Forms.TextBox
	Friend WithEvents CheckBox15 As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBox16 As System.Windows.Forms.CheckBox
	Friend WithEvents Label20 As System.Windows.Forms.Label
	Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBox14 As System.Windows.Forms.CheckBox
	Friend WithEvents Button17 As System.Windows.Forms.Button
	Friend WithEvents Button18 As System.Windows.Forms.Button
	Friend WithEvents Button19 As System.Windows.Forms.Button
	Friend WithEvents Button21 As System.Windows.Forms.Button
	Friend WithEvents Button20 As System.Windows.Forms.Button
	Friend WithEvents Button12 As System.Windows.Forms.Button
End Class
