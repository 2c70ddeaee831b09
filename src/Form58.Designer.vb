<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form58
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
		Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Combo2 = New System.Windows.Forms.ComboBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Text12 = New System.Windows.Forms.TextBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Text5 = New System.Windows.Forms.TextBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Combo1 = New System.Windows.Forms.ComboBox()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Text1 = New System.Windows.Forms.TextBox()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Text2 = New System.Windows.Forms.TextBox()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.Text3 = New System.Windows.Forms.TextBox()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.Combo3 = New System.Windows.Forms.ComboBox()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.Text4 = New System.Windows.Forms.TextBox()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.Combo4 = New System.Windows.Forms.ComboBox()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.Combo5 = New System.Windows.Forms.ComboBox()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.Combo6 = New System.Windows.Forms.ComboBox()
		Me.Label13 = New System.Windows.Forms.Label()
		Me.Label14 = New System.Windows.Forms.Label()
		Me.Command3 = New System.Windows.Forms.Button()
		Me.Command1 = New System.Windows.Forms.Button()
		Me.Command2 = New System.Windows.Forms.Button()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.List5 = New System.Windows.Forms.ListBox()
		Me.Label16 = New System.Windows.Forms.Label()
		Me.List6 = New System.Windows.Forms.ListBox()
		Me.Label17 = New System.Windows.Forms.Label()
		Me.List7 = New System.Windows.Forms.ListBox()
		Me.Label18 = New System.Windows.Forms.Label()
		Me.List8 = New System.Windows.Forms.ListBox()
		Me.Label19 = New System.Windows.Forms.Label()
		Me.List9 = New System.Windows.Forms.ListBox()
		Me.Label20 = New System.Windows.Forms.Label()
		Me.List10 = New System.Windows.Forms.ListBox()
		Me.Label21 = New System.Windows.Forms.Label()
		Me.List11 = New System.Windows.Forms.ListBox()
		Me.Label22 = New System.Windows.Forms.Label()
		Me.List12 = New System.Windows.Forms.ListBox()
		Me.Label23 = New System.Windows.Forms.Label()
		Me.List13 = New System.Windows.Forms.ListBox()
		Me.Button11 = New System.Windows.Forms.Button()
		Me.Button17 = New System.Windows.Forms.Button()
		Me.Button21 = New System.Windows.Forms.Button()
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
		Me.Label1.Size = New System.Drawing.Size(110, 20)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Coupon name:"
		'
		'Combo2
		'
		Me.Combo2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo2.Location = New System.Drawing.Point(120, 8)
		Me.Combo2.Name = "Combo2"
		Me.Combo2.Size = New System.Drawing.Size(250, 24)
		Me.Combo2.TabIndex = 1
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(8, 40)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(110, 20)
		Me.Label2.TabIndex = 2
		Me.Label2.Text = "Coupon code:"
		'
		'Text12
		'
		Me.Text12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text12.Location = New System.Drawing.Point(120, 36)
		Me.Text12.Name = "Text12"
		Me.Text12.Size = New System.Drawing.Size(150, 23)
		Me.Text12.TabIndex = 3
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(280, 40)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(90, 20)
		Me.Label3.TabIndex = 4
		Me.Label3.Text = "Barcode size:"
		'
		'Text5
		'
		Me.Text5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text5.Location = New System.Drawing.Point(372, 36)
		Me.Text5.Name = "Text5"
		Me.Text5.Size = New System.Drawing.Size(50, 23)
		Me.Text5.TabIndex = 5
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(430, 40)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(80, 20)
		Me.Label4.TabIndex = 6
		Me.Label4.Text = "Alignment:"
		'
		'Combo1
		'
		Me.Combo1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo1.Location = New System.Drawing.Point(512, 36)
		Me.Combo1.Name = "Combo1"
		Me.Combo1.Size = New System.Drawing.Size(100, 24)
		Me.Combo1.TabIndex = 7
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(8, 68)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(110, 20)
		Me.Label5.TabIndex = 8
		Me.Label5.Text = "Amount off:"
		'
		'Text1
		'
		Me.Text1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text1.Location = New System.Drawing.Point(120, 64)
		Me.Text1.Name = "Text1"
		Me.Text1.Size = New System.Drawing.Size(80, 23)
		Me.Text1.TabIndex = 9
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(210, 68)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(90, 20)
		Me.Label6.TabIndex = 10
		Me.Label6.Text = "Percent off:"
		'
		'Text2
		'
		Me.Text2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text2.Location = New System.Drawing.Point(302, 64)
		Me.Text2.Name = "Text2"
		Me.Text2.Size = New System.Drawing.Size(80, 23)
		Me.Text2.TabIndex = 11
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(8, 104)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(110, 20)
		Me.Label7.TabIndex = 12
		Me.Label7.Text = "Line text:"
		'
		'Text3
		'
		Me.Text3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text3.Location = New System.Drawing.Point(120, 100)
		Me.Text3.Name = "Text3"
		Me.Text3.Size = New System.Drawing.Size(492, 23)
		Me.Text3.TabIndex = 13
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(8, 132)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(110, 20)
		Me.Label8.TabIndex = 14
		Me.Label8.Text = "Font:"
		'
		'Combo3
		'
		Me.Combo3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo3.Location = New System.Drawing.Point(120, 128)
		Me.Combo3.Name = "Combo3"
		Me.Combo3.Size = New System.Drawing.Size(180, 24)
		Me.Combo3.TabIndex = 15
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(306, 132)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(40, 20)
		Me.Label9.TabIndex = 16
		Me.Label9.Text = "Size:"
		'
		'Text4
		'
		Me.Text4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text4.Location = New System.Drawing.Point(348, 128)
		Me.Text4.Name = "Text4"
		Me.Text4.Size = New System.Drawing.Size(50, 23)
		Me.Text4.TabIndex = 17
		'
		'Label10
		'
		Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(8, 160)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(110, 20)
		Me.Label10.TabIndex = 18
		Me.Label10.Text = "Style:"
		'
		'Combo4
		'
		Me.Combo4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo4.Location = New System.Drawing.Point(120, 156)
		Me.Combo4.Name = "Combo4"
		Me.Combo4.Size = New System.Drawing.Size(110, 24)
		Me.Combo4.TabIndex = 19
		'
		'Label11
		'
		Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(236, 160)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(50, 20)
		Me.Label11.TabIndex = 20
		Me.Label11.Text = "Effect:"
		'
		'Combo5
		'
		Me.Combo5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo5.Location = New System.Drawing.Point(288, 156)
		Me.Combo5.Name = "Combo5"
		Me.Combo5.Size = New System.Drawing.Size(110, 24)
		Me.Combo5.TabIndex = 21
		'
		'Label12
		'
		Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(404, 160)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(70, 20)
		Me.Label12.TabIndex = 22
		Me.Label12.Text = "Alignment:"
		'
		'Combo6
		'
		Me.Combo6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo6.Location = New System.Drawing.Point(476, 156)
		Me.Combo6.Name = "Combo6"
		Me.Combo6.Size = New System.Drawing.Size(100, 24)
		Me.Combo6.TabIndex = 23
		'
		'Label13
		'
		Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(406, 132)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(44, 20)
		Me.Label13.TabIndex = 24
		Me.Label13.Text = "Color:"
		'
		'Label14
		'
		Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label14.Location = New System.Drawing.Point(452, 128)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(40, 23)
		Me.Label14.TabIndex = 25
		Me.Label14.Text = ""
		'
		'Command3
		'
		Me.Command3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command3.Location = New System.Drawing.Point(498, 127)
		Me.Command3.Name = "Command3"
		Me.Command3.Size = New System.Drawing.Size(78, 28)
		Me.Command3.TabIndex = 26
		Me.Command3.Text = "Pick..."
		Me.Command3.UseVisualStyleBackColor = True
		'
		'Command1
		'
		Me.Command1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command1.Location = New System.Drawing.Point(120, 186)
		Me.Command1.Name = "Command1"
		Me.Command1.Size = New System.Drawing.Size(110, 28)
		Me.Command1.TabIndex = 27
		Me.Command1.Text = "Add line"
		Me.Command1.UseVisualStyleBackColor = True
		'
		'Command2
		'
		Me.Command2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command2.Location = New System.Drawing.Point(236, 186)
		Me.Command2.Name = "Command2"
		Me.Command2.Size = New System.Drawing.Size(110, 28)
		Me.Command2.TabIndex = 28
		Me.Command2.Text = "Remove line"
		Me.Command2.UseVisualStyleBackColor = True
		'
		'Label15
		'
		Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(8, 218)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(30, 20)
		Me.Label15.TabIndex = 29
		Me.Label15.Text = "No."
		'
		'List5
		'
		Me.List5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.List5.FormattingEnabled = True
		Me.List5.Location = New System.Drawing.Point(8, 238)
		Me.List5.Name = "List5"
		Me.List5.Size = New System.Drawing.Size(30, 132)
		Me.List5.TabIndex = 30
		'
		'Label16
		'
		Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label16.Location = New System.Drawing.Point(40, 218)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(200, 20)
		Me.Label16.TabIndex = 31
		Me.Label16.Text = "Line text"
		'
		'List6
		'
		Me.List6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.List6.FormattingEnabled = True
		Me.List6.Location = New System.Drawing.Point(40, 238)
		Me.List6.Name = "List6"
		Me.List6.Size = New System.Drawing.Size(200, 132)
		Me.List6.TabIndex = 32
		'
		'Label17
		'
		Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label17.Location = New System.Drawing.Point(242, 218)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(90, 20)
		Me.Label17.TabIndex = 33
		Me.Label17.Text = "Font"
		'
		'List7
		'
		Me.List7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.List7.FormattingEnabled = True
		Me.List7.Location = New System.Drawing.Point(242, 238)
		Me.List7.Name = "List7"
		Me.List7.Size = New System.Drawing.Size(90, 132)
		Me.List7.TabIndex = 34
		'
		'Label18
		'
		Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label18.Location = New System.Drawing.Point(334, 218)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(36, 20)
		Me.Label18.TabIndex = 35
		Me.Label18.Text = "Size"
		'
		'List8
		'
		Me.List8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.List8.FormattingEnabled = True
		Me.List8.Location = New System.Drawing.Point(334, 238)
		Me.List8.Name = "List8"
		Me.List8.Size = New System.Drawing.Size(36, 132)
		Me.List8.TabIndex = 36
		'
		'Label19
		'
		Me.Label19.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label19.Location = New System.Drawing.Point(372, 218)
		Me.Label19.Name = "Label19"
		Me.Label19.Size = New System.Drawing.Size(70, 20)
		Me.Label19.TabIndex = 37
		Me.Label19.Text = "Color"
		'
		'List9
		'
		Me.List9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.List9.FormattingEnabled = True
		Me.List9.Location = New System.Drawing.Point(372, 238)
		Me.List9.Name = "List9"
		Me.List9.Size = New System.Drawing.Size(70, 132)
		Me.List9.TabIndex = 38
		'
		'Label20
		'
		Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label20.Location = New System.Drawing.Point(444, 218)
		Me.Label20.Name = "Label20"
		Me.Label20.Size = New System.Drawing.Size(60, 20)
		Me.Label20.TabIndex = 39
		Me.Label20.Text = "Style"
		'
		'List10
		'
		Me.List10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.List10.FormattingEnabled = True
		Me.List10.Location = New System.Drawing.Point(444, 238)
		Me.List10.Name = "List10"
		Me.List10.Size = New System.Drawing.Size(60, 132)
		Me.List10.TabIndex = 40
		'
		'Label21
		'
		Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label21.Location = New System.Drawing.Point(506, 218)
		Me.Label21.Name = "Label21"
		Me.Label21.Size = New System.Drawing.Size(60, 20)
		Me.Label21.TabIndex = 41
		Me.Label21.Text = "Effect"
		'
		'List11
		'
		Me.List11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.List11.FormattingEnabled = True
		Me.List11.Location = New System.Drawing.Point(506, 238)
		Me.List11.Name = "List11"
		Me.List11.Size = New System.Drawing.Size(60, 132)
		Me.List11.TabIndex = 42
		'
		'Label22
		'
		Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label22.Location = New System.Drawing.Point(568, 218)
		Me.Label22.Name = "Label22"
		Me.Label22.Size = New System.Drawing.Size(44, 20)
		Me.Label22.TabIndex = 43
		Me.Label22.Text = "Align"
		'
		'List12
		'
		Me.List12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.List12.FormattingEnabled = True
		Me.List12.Location = New System.Drawing.Point(568, 238)
		Me.List12.Name = "List12"
		Me.List12.Size = New System.Drawing.Size(44, 132)
		Me.List12.TabIndex = 44
		'
		'Label23
		'
		Me.Label23.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label23.Location = New System.Drawing.Point(614, 218)
		Me.Label23.Name = "Label23"
		Me.Label23.Size = New System.Drawing.Size(30, 20)
		Me.Label23.TabIndex = 45
		Me.Label23.Text = "Sp."
		'
		'List13
		'
		Me.List13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.List13.FormattingEnabled = True
		Me.List13.Location = New System.Drawing.Point(614, 238)
		Me.List13.Name = "List13"
		Me.List13.Size = New System.Drawing.Size(30, 132)
		Me.List13.TabIndex = 46
		'
		'Button11
		'
		Me.Button11.BackgroundImage = My.Resources.Button5
		Me.Button11.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.Button11.FlatAppearance.BorderSize = 0
		Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button11.ForeColor = System.Drawing.Color.White
		Me.Button11.Location = New System.Drawing.Point(8, 376)
		Me.Button11.Name = "Button11"
		Me.Button11.Size = New System.Drawing.Size(71, 60)
		Me.Button11.TabIndex = 47
		Me.Button11.Text = "New"
		Me.Button11.UseVisualStyleBackColor = True
		'
		'Button17
		'
		Me.Button17.BackgroundImage = My.Resources.Button5
		Me.Button17.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.Button17.FlatAppearance.BorderSize = 0
		Me.Button17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button17.ForeColor = System.Drawing.Color.White
		Me.Button17.Location = New System.Drawing.Point(86, 376)
		Me.Button17.Name = "Button17"
		Me.Button17.Size = New System.Drawing.Size(71, 60)
		Me.Button17.TabIndex = 48
		Me.Button17.Text = "Save"
		Me.Button17.UseVisualStyleBackColor = True
		'
		'Button21
		'
		Me.Button21.BackgroundImage = My.Resources.Button5
		Me.Button21.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.Button21.FlatAppearance.BorderSize = 0
		Me.Button21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button21.ForeColor = System.Drawing.Color.White
		Me.Button21.Location = New System.Drawing.Point(164, 376)
		Me.Button21.Name = "Button21"
		Me.Button21.Size = New System.Drawing.Size(71, 60)
		Me.Button21.TabIndex = 49
		Me.Button21.Text = "Delete"
		Me.Button21.UseVisualStyleBackColor = True
		'
		'Button12
		'
		Me.Button12.BackgroundImage = My.Resources.Button5
		Me.Button12.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.Button12.FlatAppearance.BorderSize = 0
		Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button12.ForeColor = System.Drawing.Color.White
		Me.Button12.Location = New System.Drawing.Point(573, 376)
		Me.Button12.Name = "Button12"
		Me.Button12.Size = New System.Drawing.Size(71, 60)
		Me.Button12.TabIndex = 50
		Me.Button12.Text = "Main Menu"
		Me.Button12.UseVisualStyleBackColor = True
		'
		'Form58
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(652, 442)
		Me.ControlBox = False
		Me.Controls.Add(Me.Button12)
		Me.Controls.Add(Me.Button21)
		Me.Controls.Add(Me.Button17)
		Me.Controls.Add(Me.Button11)
		Me.Controls.Add(Me.List13)
		Me.Controls.Add(Me.Label23)
		Me.Controls.Add(Me.List12)
		Me.Controls.Add(Me.Label22)
		Me.Controls.Add(Me.List11)
		Me.Controls.Add(Me.Label21)
		Me.Controls.Add(Me.List10)
		Me.Controls.Add(Me.Label20)
		Me.Controls.Add(Me.List9)
		Me.Controls.Add(Me.Label19)
		Me.Controls.Add(Me.List8)
		Me.Controls.Add(Me.Label18)
		Me.Controls.Add(Me.List7)
		Me.Controls.Add(Me.Label17)
		Me.Controls.Add(Me.List6)
		Me.Controls.Add(Me.Label16)
		Me.Controls.Add(Me.List5)
		Me.Controls.Add(Me.Label15)
		Me.Controls.Add(Me.Command2)
		Me.Controls.Add(Me.Command1)
		Me.Controls.Add(Me.Command3)
		Me.Controls.Add(Me.Label14)
		Me.Controls.Add(Me.Label13)
		Me.Controls.Add(Me.Combo6)
		Me.Controls.Add(Me.Label12)
		Me.Controls.Add(Me.Combo5)
		Me.Controls.Add(Me.Label11)
		Me.Controls.Add(Me.Combo4)
		Me.Controls.Add(Me.Label10)
		Me.Controls.Add(Me.Text4)
		Me.Controls.Add(Me.Label9)
		Me.Controls.Add(Me.Combo3)
		Me.Controls.Add(Me.Label8)
		Me.Controls.Add(Me.Text3)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.Text2)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.Text1)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Combo1)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Text5)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Text12)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Combo2)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(125, 57)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "Form58"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Coupon Design"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Combo2 As System.Windows.Forms.ComboBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Text12 As System.Windows.Forms.TextBox
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Text5 As System.Windows.Forms.TextBox
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Combo1 As System.Windows.Forms.ComboBox
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Text1 As System.Windows.Forms.TextBox
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents Text2 As System.Windows.Forms.TextBox
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents Text3 As System.Windows.Forms.TextBox
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents Combo3 As System.Windows.Forms.ComboBox
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents Text4 As System.Windows.Forms.TextBox
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents Combo4 As System.Windows.Forms.ComboBox
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents Combo5 As System.Windows.Forms.ComboBox
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents Combo6 As System.Windows.Forms.ComboBox
	Friend WithEvents Label13 As System.Windows.Forms.Label
	Friend WithEvents Label14 As System.Windows.Forms.Label
	Friend WithEvents Command3 As System.Windows.Forms.Button
	Friend WithEvents Command1 As System.Windows.Forms.Button
	Friend WithEvents Command2 As System.Windows.Forms.Button
	Friend WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents List5 As System.Windows.Forms.ListBox
	Friend WithEvents Label16 As System.Windows.Forms.Label
	Friend WithEvents List6 As System.Windows.Forms.ListBox
	Friend WithEvents Label17 As System.Windows.Forms.Label
	Friend WithEvents List7 As System.Windows.Forms.ListBox
	Friend WithEvents Label18 As System.Windows.Forms.Label
	Friend WithEvents List8 As System.Windows.Forms.ListBox
	Friend WithEvents Label19 As System.Windows.Forms.Label
	Friend WithEvents List9 As System.Windows.Forms.ListBox
	Friend WithEvents Label20 As System.Windows.Forms.Label
	Friend WithEvents List10 As System.Windows.Forms.ListBox
	Friend WithEvents Label21 As System.Windows.Forms.Label
	Friend WithEvents List11 As System.Windows.Forms.ListBox
	Friend WithEvents Label22 As System.Windows.Forms.Label
	Friend WithEvents List12 As System.Windows.Forms.ListBox
	Friend WithEvents Label23 As System.Windows.Forms.Label
	Friend WithEvents List13 As System.Windows.Forms.ListBox
	Friend WithEvents Button11 As System.Windows.Forms.Button
	Friend WithEvents Button17 As System.Windows.Forms.Button
	Friend WithEvents Button21 As System.Windows.Forms.Button
	Friend WithEvents Button12 As System.Windows.Forms.Button
End Class
