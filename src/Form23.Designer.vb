Partial Friend Class Form23
	Inherits System.Windows.Forms.Form

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Image1 = New System.Windows.Forms.PictureBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Image2 = New System.Windows.Forms.PictureBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Image3 = New System.Windows.Forms.PictureBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Image4 = New System.Windows.Forms.PictureBox()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Image5 = New System.Windows.Forms.PictureBox()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Image6 = New System.Windows.Forms.PictureBox()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.Image7 = New System.Windows.Forms.PictureBox()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.Image8 = New System.Windows.Forms.PictureBox()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.ImgChk1 = New System.Windows.Forms.PictureBox()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.Button7 = New System.Windows.Forms.Button()
		Me.Button24 = New System.Windows.Forms.Button()
		CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Image2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Image3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Image4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Image5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Image6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Image7, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Image8, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgChk1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.Black
		Me.Label1.Location = New System.Drawing.Point(12, 9)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(576, 24)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Upgrade Data From an Older Version"
		'
		'Image1
		'
		Me.Image1.BackColor = System.Drawing.Color.SteelBlue
		Me.Image1.Location = New System.Drawing.Point(16, 45)
		Me.Image1.Name = "Image1"
		Me.Image1.Size = New System.Drawing.Size(10, 10)
		Me.Image1.TabIndex = 1
		Me.Image1.TabStop = False
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.Location = New System.Drawing.Point(32, 41)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(556, 18)
		Me.Label2.TabIndex = 2
		Me.Label2.Text = "Every table of the old database is copied into this version's database, one after the other."
		'
		'Image2
		'
		Me.Image2.BackColor = System.Drawing.Color.SteelBlue
		Me.Image2.Location = New System.Drawing.Point(16, 69)
		Me.Image2.Name = "Image2"
		Me.Image2.Size = New System.Drawing.Size(10, 10)
		Me.Image2.TabIndex = 3
		Me.Image2.TabStop = False
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.Location = New System.Drawing.Point(32, 65)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(556, 18)
		Me.Label3.TabIndex = 4
		Me.Label3.Text = "A backup copy of the old database is made in the program folder before the copy starts."
		'
		'Image3
		'
		Me.Image3.BackColor = System.Drawing.Color.SteelBlue
		Me.Image3.Location = New System.Drawing.Point(16, 93)
		Me.Image3.Name = "Image3"
		Me.Image3.Size = New System.Drawing.Size(10, 10)
		Me.Image3.TabIndex = 5
		Me.Image3.TabStop = False
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.Location = New System.Drawing.Point(32, 89)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(556, 18)
		Me.Label4.TabIndex = 6
		Me.Label4.Text = "The sales screen closes while the upgrade runs; the software restarts when it is done."
		'
		'Image4
		'
		Me.Image4.BackColor = System.Drawing.Color.SteelBlue
		Me.Image4.Location = New System.Drawing.Point(16, 117)
		Me.Image4.Name = "Image4"
		Me.Image4.Size = New System.Drawing.Size(10, 10)
		Me.Image4.TabIndex = 7
		Me.Image4.TabStop = False
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.Color.Transparent
		Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.Location = New System.Drawing.Point(32, 113)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(556, 18)
		Me.Label5.TabIndex = 8
		Me.Label5.Text = "The operation may last several minutes; do not shut the software down even if the PC looks frozen."
		'
		'Image5
		'
		Me.Image5.BackColor = System.Drawing.Color.SteelBlue
		Me.Image5.Location = New System.Drawing.Point(16, 141)
		Me.Image5.Name = "Image5"
		Me.Image5.Size = New System.Drawing.Size(10, 10)
		Me.Image5.TabIndex = 9
		Me.Image5.TabStop = False
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.Color.Transparent
		Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.Location = New System.Drawing.Point(32, 137)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(556, 18)
		Me.Label6.TabIndex = 10
		Me.Label6.Text = "Old database read for each version:"
		'
		'Image6
		'
		Me.Image6.BackColor = System.Drawing.Color.SteelBlue
		Me.Image6.Location = New System.Drawing.Point(32, 165)
		Me.Image6.Name = "Image6"
		Me.Image6.Size = New System.Drawing.Size(10, 10)
		Me.Image6.TabIndex = 11
		Me.Image6.TabStop = False
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.Color.Transparent
		Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.Location = New System.Drawing.Point(48, 161)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(540, 18)
		Me.Label7.TabIndex = 12
		Me.Label7.Text = "Versions 2.2997 to 2.29991: C:\POS\pm229.mdb"
		'
		'Image7
		'
		Me.Image7.BackColor = System.Drawing.Color.SteelBlue
		Me.Image7.Location = New System.Drawing.Point(32, 189)
		Me.Image7.Name = "Image7"
		Me.Image7.Size = New System.Drawing.Size(10, 10)
		Me.Image7.TabIndex = 13
		Me.Image7.TabStop = False
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.Color.Transparent
		Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.Location = New System.Drawing.Point(48, 185)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(540, 18)
		Me.Label8.TabIndex = 14
		Me.Label8.Text = "Versions 2.314 to 2.318: pm.sdf in the program folder"
		'
		'Image8
		'
		Me.Image8.BackColor = System.Drawing.Color.SteelBlue
		Me.Image8.Location = New System.Drawing.Point(32, 213)
		Me.Image8.Name = "Image8"
		Me.Image8.Size = New System.Drawing.Size(10, 10)
		Me.Image8.TabIndex = 15
		Me.Image8.TabStop = False
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.Color.Transparent
		Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.Location = New System.Drawing.Point(48, 209)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(540, 18)
		Me.Label9.TabIndex = 16
		Me.Label9.Text = "Versions 2.32 to 2.323: pm.pos in the program folder"
		'
		'ImgChk1
		'
		Me.ImgChk1.BackColor = System.Drawing.Color.SteelBlue
		Me.ImgChk1.Location = New System.Drawing.Point(16, 241)
		Me.ImgChk1.Name = "ImgChk1"
		Me.ImgChk1.Size = New System.Drawing.Size(10, 10)
		Me.ImgChk1.TabIndex = 17
		Me.ImgChk1.TabStop = False
		'
		'Label10
		'
		Me.Label10.BackColor = System.Drawing.Color.Transparent
		Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.Location = New System.Drawing.Point(32, 237)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(556, 18)
		Me.Label10.TabIndex = 18
		Me.Label10.Text = "Click Upgrade to start, or Main Menu to go back."
		'
		'Label11
		'
		Me.Label11.BackColor = System.Drawing.Color.Transparent
		Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.Location = New System.Drawing.Point(16, 265)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(572, 28)
		Me.Label11.TabIndex = 19
		Me.Label11.Text = "Status:"
		'
		'Button7
		'
		Me.Button7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button7.Location = New System.Drawing.Point(440, 303)
		Me.Button7.Name = "Button7"
		Me.Button7.Size = New System.Drawing.Size(71, 60)
		Me.Button7.TabIndex = 20
		Me.Button7.Text = "Upgrade"
		Me.Button7.UseVisualStyleBackColor = True
		'
		'Button24
		'
		Me.Button24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button24.Location = New System.Drawing.Point(517, 303)
		Me.Button24.Name = "Button24"
		Me.Button24.Size = New System.Drawing.Size(71, 60)
		Me.Button24.TabIndex = 21
		Me.Button24.Text = "Main Menu"
		Me.Button24.UseVisualStyleBackColor = True
		'
		'Form23
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(600, 400)
		Me.ControlBox = False
		Me.Controls.Add(Me.Button24)
		Me.Controls.Add(Me.Button7)
		Me.Controls.Add(Me.Label11)
		Me.Controls.Add(Me.Label10)
		Me.Controls.Add(Me.ImgChk1)
		Me.Controls.Add(Me.Label9)
		Me.Controls.Add(Me.Image8)
		Me.Controls.Add(Me.Label8)
		Me.Controls.Add(Me.Image7)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.Image6)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.Image5)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Image4)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Image3)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Image2)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Image1)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "Form23"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Upgrade Data From an Older Version"
		CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Image2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Image3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Image4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Image5, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Image6, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Image7, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Image8, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgChk1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
End Class
