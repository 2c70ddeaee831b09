<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CouponRules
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
		Me.Combo2 = New System.Windows.Forms.ComboBox()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Combo1 = New System.Windows.Forms.ComboBox()
		Me.Command4 = New System.Windows.Forms.Button()
		Me.Command5 = New System.Windows.Forms.Button()
		Me.List4 = New System.Windows.Forms.ListBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Combo3 = New System.Windows.Forms.ComboBox()
		Me.Command6 = New System.Windows.Forms.Button()
		Me.Command7 = New System.Windows.Forms.Button()
		Me.List5 = New System.Windows.Forms.ListBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
		Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
		Me.Command1 = New System.Windows.Forms.Button()
		Me.Command9 = New System.Windows.Forms.Button()
		Me.List2 = New System.Windows.Forms.ListBox()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.DateTimePicker3 = New System.Windows.Forms.DateTimePicker()
		Me.DateTimePicker4 = New System.Windows.Forms.DateTimePicker()
		Me.Command2 = New System.Windows.Forms.Button()
		Me.Command3 = New System.Windows.Forms.Button()
		Me.List3 = New System.Windows.Forms.ListBox()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.CheckBox1 = New System.Windows.Forms.CheckBox()
		Me.CheckBox2 = New System.Windows.Forms.CheckBox()
		Me.CheckBox3 = New System.Windows.Forms.CheckBox()
		Me.CheckBox4 = New System.Windows.Forms.CheckBox()
		Me.CheckBox5 = New System.Windows.Forms.CheckBox()
		Me.CheckBox6 = New System.Windows.Forms.CheckBox()
		Me.CheckBox7 = New System.Windows.Forms.CheckBox()
		Me.Button17 = New System.Windows.Forms.Button()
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
		Me.Label1.Size = New System.Drawing.Size(80, 20)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Coupon:"
		'
		'Combo2
		'
		Me.Combo2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo2.Location = New System.Drawing.Point(90, 8)
		Me.Combo2.Name = "Combo2"
		Me.Combo2.Size = New System.Drawing.Size(260, 24)
		Me.Combo2.TabIndex = 1
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(360, 6)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(310, 44)
		Me.Label6.TabIndex = 2
		Me.Label6.Text = "Each kind of rule with entries must be met; a kind left empty is not checked."
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(8, 60)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(200, 20)
		Me.Label2.TabIndex = 3
		Me.Label2.Text = "Only with items of class:"
		'
		'Combo1
		'
		Me.Combo1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo1.Location = New System.Drawing.Point(8, 80)
		Me.Combo1.Name = "Combo1"
		Me.Combo1.Size = New System.Drawing.Size(170, 24)
		Me.Combo1.TabIndex = 4
		'
		'Command4
		'
		Me.Command4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command4.Location = New System.Drawing.Point(184, 79)
		Me.Command4.Name = "Command4"
		Me.Command4.Size = New System.Drawing.Size(70, 28)
		Me.Command4.TabIndex = 5
		Me.Command4.Text = "Add"
		Me.Command4.UseVisualStyleBackColor = True
		'
		'Command5
		'
		Me.Command5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command5.Location = New System.Drawing.Point(258, 79)
		Me.Command5.Name = "Command5"
		Me.Command5.Size = New System.Drawing.Size(80, 28)
		Me.Command5.TabIndex = 6
		Me.Command5.Text = "Remove"
		Me.Command5.UseVisualStyleBackColor = True
		'
		'List4
		'
		Me.List4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.List4.FormattingEnabled = True
		Me.List4.Location = New System.Drawing.Point(8, 108)
		Me.List4.Name = "List4"
		Me.List4.Size = New System.Drawing.Size(330, 82)
		Me.List4.TabIndex = 7
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(352, 60)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(200, 20)
		Me.Label3.TabIndex = 8
		Me.Label3.Text = "Only with these items:"
		'
		'Combo3
		'
		Me.Combo3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo3.Location = New System.Drawing.Point(352, 80)
		Me.Combo3.Name = "Combo3"
		Me.Combo3.Size = New System.Drawing.Size(170, 24)
		Me.Combo3.TabIndex = 9
		'
		'Command6
		'
		Me.Command6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command6.Location = New System.Drawing.Point(528, 79)
		Me.Command6.Name = "Command6"
		Me.Command6.Size = New System.Drawing.Size(70, 28)
		Me.Command6.TabIndex = 10
		Me.Command6.Text = "Add"
		Me.Command6.UseVisualStyleBackColor = True
		'
		'Command7
		'
		Me.Command7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command7.Location = New System.Drawing.Point(602, 79)
		Me.Command7.Name = "Command7"
		Me.Command7.Size = New System.Drawing.Size(80, 28)
		Me.Command7.TabIndex = 11
		Me.Command7.Text = "Remove"
		Me.Command7.UseVisualStyleBackColor = True
		'
		'List5
		'
		Me.List5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.List5.FormattingEnabled = True
		Me.List5.Location = New System.Drawing.Point(352, 108)
		Me.List5.Name = "List5"
		Me.List5.Size = New System.Drawing.Size(330, 82)
		Me.List5.TabIndex = 12
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(8, 200)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(200, 20)
		Me.Label4.TabIndex = 13
		Me.Label4.Text = "Only between dates:"
		'
		'DateTimePicker1
		'
		Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short
		Me.DateTimePicker1.Location = New System.Drawing.Point(8, 220)
		Me.DateTimePicker1.Name = "DateTimePicker1"
		Me.DateTimePicker1.Size = New System.Drawing.Size(100, 21)
		Me.DateTimePicker1.TabIndex = 14
		'
		'DateTimePicker2
		'
		Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Short
		Me.DateTimePicker2.Location = New System.Drawing.Point(112, 220)
		Me.DateTimePicker2.Name = "DateTimePicker2"
		Me.DateTimePicker2.Size = New System.Drawing.Size(100, 21)
		Me.DateTimePicker2.TabIndex = 15
		'
		'Command1
		'
		Me.Command1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command1.Location = New System.Drawing.Point(216, 218)
		Me.Command1.Name = "Command1"
		Me.Command1.Size = New System.Drawing.Size(56, 28)
		Me.Command1.TabIndex = 16
		Me.Command1.Text = "Add"
		Me.Command1.UseVisualStyleBackColor = True
		'
		'Command9
		'
		Me.Command9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command9.Location = New System.Drawing.Point(276, 218)
		Me.Command9.Name = "Command9"
		Me.Command9.Size = New System.Drawing.Size(62, 28)
		Me.Command9.TabIndex = 17
		Me.Command9.Text = "Remove"
		Me.Command9.UseVisualStyleBackColor = True
		'
		'List2
		'
		Me.List2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.List2.FormattingEnabled = True
		Me.List2.Location = New System.Drawing.Point(8, 248)
		Me.List2.Name = "List2"
		Me.List2.Size = New System.Drawing.Size(330, 82)
		Me.List2.TabIndex = 18
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(352, 200)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(200, 20)
		Me.Label5.TabIndex = 19
		Me.Label5.Text = "Only between times:"
		'
		'DateTimePicker3
		'
		Me.DateTimePicker3.Format = System.Windows.Forms.DateTimePickerFormat.Time
		Me.DateTimePicker3.ShowUpDown = True
		Me.DateTimePicker3.Location = New System.Drawing.Point(352, 220)
		Me.DateTimePicker3.Name = "DateTimePicker3"
		Me.DateTimePicker3.Size = New System.Drawing.Size(100, 21)
		Me.DateTimePicker3.TabIndex = 20
		'
		'DateTimePicker4
		'
		Me.DateTimePicker4.Format = System.Windows.Forms.DateTimePickerFormat.Time
		Me.DateTimePicker4.ShowUpDown = True
		Me.DateTimePicker4.Location = New System.Drawing.Point(456, 220)
		Me.DateTimePicker4.Name = "DateTimePicker4"
		Me.DateTimePicker4.Size = New System.Drawing.Size(100, 21)
		Me.DateTimePicker4.TabIndex = 21
		'
		'Command2
		'
		Me.Command2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command2.Location = New System.Drawing.Point(560, 218)
		Me.Command2.Name = "Command2"
		Me.Command2.Size = New System.Drawing.Size(56, 28)
		Me.Command2.TabIndex = 22
		Me.Command2.Text = "Add"
		Me.Command2.UseVisualStyleBackColor = True
		'
		'Command3
		'
		Me.Command3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command3.Location = New System.Drawing.Point(620, 218)
		Me.Command3.Name = "Command3"
		Me.Command3.Size = New System.Drawing.Size(62, 28)
		Me.Command3.TabIndex = 23
		Me.Command3.Text = "Remove"
		Me.Command3.UseVisualStyleBackColor = True
		'
		'List3
		'
		Me.List3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.List3.FormattingEnabled = True
		Me.List3.Location = New System.Drawing.Point(352, 248)
		Me.List3.Name = "List3"
		Me.List3.Size = New System.Drawing.Size(330, 82)
		Me.List3.TabIndex = 24
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(8, 340)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(200, 20)
		Me.Label7.TabIndex = 25
		Me.Label7.Text = "Only on these days:"
		'
		'CheckBox1
		'
		Me.CheckBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.CheckBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckBox1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckBox1.Location = New System.Drawing.Point(8, 360)
		Me.CheckBox1.Name = "CheckBox1"
		Me.CheckBox1.Size = New System.Drawing.Size(94, 20)
		Me.CheckBox1.TabIndex = 26
		Me.CheckBox1.Text = "Day 1"
		Me.CheckBox1.UseVisualStyleBackColor = False
		'
		'CheckBox2
		'
		Me.CheckBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.CheckBox2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckBox2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckBox2.Location = New System.Drawing.Point(104, 360)
		Me.CheckBox2.Name = "CheckBox2"
		Me.CheckBox2.Size = New System.Drawing.Size(94, 20)
		Me.CheckBox2.TabIndex = 27
		Me.CheckBox2.Text = "Day 2"
		Me.CheckBox2.UseVisualStyleBackColor = False
		'
		'CheckBox3
		'
		Me.CheckBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.CheckBox3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckBox3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckBox3.Location = New System.Drawing.Point(200, 360)
		Me.CheckBox3.Name = "CheckBox3"
		Me.CheckBox3.Size = New System.Drawing.Size(94, 20)
		Me.CheckBox3.TabIndex = 28
		Me.CheckBox3.Text = "Day 3"
		Me.CheckBox3.UseVisualStyleBackColor = False
		'
		'CheckBox4
		'
		Me.CheckBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.CheckBox4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckBox4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckBox4.Location = New System.Drawing.Point(296, 360)
		Me.CheckBox4.Name = "CheckBox4"
		Me.CheckBox4.Size = New System.Drawing.Size(94, 20)
		Me.CheckBox4.TabIndex = 29
		Me.CheckBox4.Text = "Day 4"
		Me.CheckBox4.UseVisualStyleBackColor = False
		'
		'CheckBox5
		'
		Me.CheckBox5.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.CheckBox5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckBox5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckBox5.Location = New System.Drawing.Point(392, 360)
		Me.CheckBox5.Name = "CheckBox5"
		Me.CheckBox5.Size = New System.Drawing.Size(94, 20)
		Me.CheckBox5.TabIndex = 30
		Me.CheckBox5.Text = "Day 5"
		Me.CheckBox5.UseVisualStyleBackColor = False
		'
		'CheckBox6
		'
		Me.CheckBox6.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.CheckBox6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckBox6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckBox6.Location = New System.Drawing.Point(488, 360)
		Me.CheckBox6.Name = "CheckBox6"
		Me.CheckBox6.Size = New System.Drawing.Size(94, 20)
		Me.CheckBox6.TabIndex = 31
		Me.CheckBox6.Text = "Day 6"
		Me.CheckBox6.UseVisualStyleBackColor = False
		'
		'CheckBox7
		'
		Me.CheckBox7.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.CheckBox7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckBox7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckBox7.Location = New System.Drawing.Point(584, 360)
		Me.CheckBox7.Name = "CheckBox7"
		Me.CheckBox7.Size = New System.Drawing.Size(94, 20)
		Me.CheckBox7.TabIndex = 32
		Me.CheckBox7.Text = "Day 7"
		Me.CheckBox7.UseVisualStyleBackColor = False
		'
		'Button17
		'
		Me.Button17.BackgroundImage = My.Resources.Button5
		Me.Button17.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.Button17.FlatAppearance.BorderSize = 0
		Me.Button17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button17.ForeColor = System.Drawing.Color.White
		Me.Button17.Location = New System.Drawing.Point(8, 390)
		Me.Button17.Name = "Button17"
		Me.Button17.Size = New System.Drawing.Size(71, 60)
		Me.Button17.TabIndex = 33
		Me.Button17.Text = "Save"
		Me.Button17.UseVisualStyleBackColor = True
		'
		'Button12
		'
		Me.Button12.BackgroundImage = My.Resources.Button5
		Me.Button12.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.Button12.FlatAppearance.BorderSize = 0
		Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button12.ForeColor = System.Drawing.Color.White
		Me.Button12.Location = New System.Drawing.Point(611, 390)
		Me.Button12.Name = "Button12"
		Me.Button12.Size = New System.Drawing.Size(71, 60)
		Me.Button12.TabIndex = 34
		Me.Button12.Text = "Main Menu"
		Me.Button12.UseVisualStyleBackColor = True
		'
		'CouponRules
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(690, 458)
		Me.ControlBox = False
		Me.Controls.Add(Me.Button12)
		Me.Controls.Add(Me.Button17)
		Me.Controls.Add(Me.CheckBox7)
		Me.Controls.Add(Me.CheckBox6)
		Me.Controls.Add(Me.CheckBox5)
		Me.Controls.Add(Me.CheckBox4)
		Me.Controls.Add(Me.CheckBox3)
		Me.Controls.Add(Me.CheckBox2)
		Me.Controls.Add(Me.CheckBox1)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.List3)
		Me.Controls.Add(Me.Command3)
		Me.Controls.Add(Me.Command2)
		Me.Controls.Add(Me.DateTimePicker4)
		Me.Controls.Add(Me.DateTimePicker3)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.List2)
		Me.Controls.Add(Me.Command9)
		Me.Controls.Add(Me.Command1)
		Me.Controls.Add(Me.DateTimePicker2)
		Me.Controls.Add(Me.DateTimePicker1)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.List5)
		Me.Controls.Add(Me.Command7)
		Me.Controls.Add(Me.Command6)
		Me.Controls.Add(Me.Combo3)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.List4)
		Me.Controls.Add(Me.Command5)
		Me.Controls.Add(Me.Command4)
		Me.Controls.Add(Me.Combo1)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.Combo2)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(125, 57)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "CouponRules"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Coupon Rules"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Combo2 As System.Windows.Forms.ComboBox
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Combo1 As System.Windows.Forms.ComboBox
	Friend WithEvents Command4 As System.Windows.Forms.Button
	Friend WithEvents Command5 As System.Windows.Forms.Button
	Friend WithEvents List4 As System.Windows.Forms.ListBox
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Combo3 As System.Windows.Forms.ComboBox
	Friend WithEvents Command6 As System.Windows.Forms.Button
	Friend WithEvents Command7 As System.Windows.Forms.Button
	Friend WithEvents List5 As System.Windows.Forms.ListBox
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
	Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
	Friend WithEvents Command1 As System.Windows.Forms.Button
	Friend WithEvents Command9 As System.Windows.Forms.Button
	Friend WithEvents List2 As System.Windows.Forms.ListBox
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents DateTimePicker3 As System.Windows.Forms.DateTimePicker
	Friend WithEvents DateTimePicker4 As System.Windows.Forms.DateTimePicker
	Friend WithEvents Command2 As System.Windows.Forms.Button
	Friend WithEvents Command3 As System.Windows.Forms.Button
	Friend WithEvents List3 As System.Windows.Forms.ListBox
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
	Friend WithEvents Button17 As System.Windows.Forms.Button
	Friend WithEvents Button12 As System.Windows.Forms.Button
End Class
