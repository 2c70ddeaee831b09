<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AppointmentsSetup
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AppointmentsSetup))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button19 = New System.Windows.Forms.Button
        Me.Button18 = New System.Windows.Forms.Button
        Me.Button17 = New System.Windows.Forms.Button
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.Text9 = New System.Windows.Forms.TextBox
        Me.Text8 = New System.Windows.Forms.TextBox
        Me.Text7 = New System.Windows.Forms.TextBox
        Me.Text2 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.ImgChk2 = New System.Windows.Forms.PictureBox
        Me.ImgChk3 = New System.Windows.Forms.PictureBox
        Me.ImgChk4 = New System.Windows.Forms.PictureBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.ImgUnChk2 = New System.Windows.Forms.PictureBox
        Me.ImgUnChk3 = New System.Windows.Forms.PictureBox
        Me.ImgUnChk4 = New System.Windows.Forms.PictureBox
        Me.ImgChk1 = New System.Windows.Forms.PictureBox
        Me.ImgUnChk1 = New System.Windows.Forms.PictureBox
        Me.Frame1.SuspendLayout()
        CType(Me.ImgChk2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgChk3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgChk4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnChk2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnChk3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnChk4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgChk1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnChk1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button19
        '
        Me.Button19.BackgroundImage = My.Resources.Resources.Button5
        Me.Button19.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button19.FlatAppearance.BorderSize = 0
        Me.Button19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button19.ForeColor = System.Drawing.Color.White
        Me.Button19.Location = New System.Drawing.Point(211, 153)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(71, 60)
        Me.Button19.TabIndex = 175
        Me.Button19.Text = "Main Menu"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.BackgroundImage = My.Resources.Resources.Button5
        Me.Button18.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button18.FlatAppearance.BorderSize = 0
        Me.Button18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button18.ForeColor = System.Drawing.Color.White
        Me.Button18.Location = New System.Drawing.Point(115, 153)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(71, 60)
        Me.Button18.TabIndex = 174
        Me.Button18.Text = "Submit Changes"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.BackgroundImage = My.Resources.Resources.Button5
        Me.Button17.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button17.FlatAppearance.BorderSize = 0
        Me.Button17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button17.ForeColor = System.Drawing.Color.White
        Me.Button17.Location = New System.Drawing.Point(27, 153)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(71, 60)
        Me.Button17.TabIndex = 173
        Me.Button17.Text = "Restore Defaults"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Frame1.Controls.Add(Me.Text9)
        Me.Frame1.Controls.Add(Me.Text8)
        Me.Frame1.Controls.Add(Me.Text7)
        Me.Frame1.Controls.Add(Me.Text2)
        Me.Frame1.Controls.Add(Me.Label12)
        Me.Frame1.Controls.Add(Me.Label11)
        Me.Frame1.Controls.Add(Me.Label10)
        Me.Frame1.Controls.Add(Me.Label9)
        Me.Frame1.Controls.Add(Me.ImgChk2)
        Me.Frame1.Controls.Add(Me.ImgChk3)
        Me.Frame1.Controls.Add(Me.ImgChk4)
        Me.Frame1.Controls.Add(Me.Label14)
        Me.Frame1.Controls.Add(Me.Label13)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.ImgUnChk2)
        Me.Frame1.Controls.Add(Me.ImgUnChk3)
        Me.Frame1.Controls.Add(Me.ImgUnChk4)
        Me.Frame1.Controls.Add(Me.ImgChk1)
        Me.Frame1.Controls.Add(Me.ImgUnChk1)
        Me.Frame1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 12)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(231, 135)
        Me.Frame1.TabIndex = 176
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Appointment Grid Time Range"
        '
        'Text9
        '
        Me.Text9.AcceptsReturn = True
        Me.Text9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text9.ForeColor = System.Drawing.Color.Black
        Me.Text9.Location = New System.Drawing.Point(92, 86)
        Me.Text9.MaxLength = 0
        Me.Text9.Name = "Text9"
        Me.Text9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text9.Size = New System.Drawing.Size(25, 23)
        Me.Text9.TabIndex = 259
        Me.Text9.Text = "00"
        '
        'Text8
        '
        Me.Text8.AcceptsReturn = True
        Me.Text8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text8.ForeColor = System.Drawing.Color.Black
        Me.Text8.Location = New System.Drawing.Point(135, 86)
        Me.Text8.MaxLength = 0
        Me.Text8.Name = "Text8"
        Me.Text8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text8.Size = New System.Drawing.Size(25, 23)
        Me.Text8.TabIndex = 260
        Me.Text8.Text = "00"
        '
        'Text7
        '
        Me.Text7.AcceptsReturn = True
        Me.Text7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text7.ForeColor = System.Drawing.Color.Black
        Me.Text7.Location = New System.Drawing.Point(135, 30)
        Me.Text7.MaxLength = 0
        Me.Text7.Name = "Text7"
        Me.Text7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text7.Size = New System.Drawing.Size(25, 23)
        Me.Text7.TabIndex = 258
        Me.Text7.Text = "00"
        '
        'Text2
        '
        Me.Text2.AcceptsReturn = True
        Me.Text2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text2.ForeColor = System.Drawing.Color.Black
        Me.Text2.Location = New System.Drawing.Point(92, 30)
        Me.Text2.MaxLength = 0
        Me.Text2.Name = "Text2"
        Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text2.Size = New System.Drawing.Size(25, 23)
        Me.Text2.TabIndex = 257
        Me.Text2.Text = "00"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(196, 106)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(25, 17)
        Me.Label12.TabIndex = 268
        Me.Label12.Text = "PM"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(196, 82)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(25, 17)
        Me.Label11.TabIndex = 267
        Me.Label11.Text = "AM"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(196, 50)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(25, 17)
        Me.Label10.TabIndex = 266
        Me.Label10.Text = "PM"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(196, 26)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(25, 17)
        Me.Label9.TabIndex = 265
        Me.Label9.Text = "AM"
        '
        'ImgChk2
        '
        Me.ImgChk2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgChk2.Image = CType(resources.GetObject("ImgChk2.Image"), System.Drawing.Image)
        Me.ImgChk2.Location = New System.Drawing.Point(164, 42)
        Me.ImgChk2.Name = "ImgChk2"
        Me.ImgChk2.Size = New System.Drawing.Size(28, 23)
        Me.ImgChk2.TabIndex = 269
        Me.ImgChk2.TabStop = False
        Me.ImgChk2.Visible = False
        '
        'ImgChk3
        '
        Me.ImgChk3.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgChk3.Image = CType(resources.GetObject("ImgChk3.Image"), System.Drawing.Image)
        Me.ImgChk3.Location = New System.Drawing.Point(164, 74)
        Me.ImgChk3.Name = "ImgChk3"
        Me.ImgChk3.Size = New System.Drawing.Size(28, 23)
        Me.ImgChk3.TabIndex = 270
        Me.ImgChk3.TabStop = False
        Me.ImgChk3.Visible = False
        '
        'ImgChk4
        '
        Me.ImgChk4.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgChk4.Image = CType(resources.GetObject("ImgChk4.Image"), System.Drawing.Image)
        Me.ImgChk4.Location = New System.Drawing.Point(164, 98)
        Me.ImgChk4.Name = "ImgChk4"
        Me.ImgChk4.Size = New System.Drawing.Size(28, 23)
        Me.ImgChk4.TabIndex = 271
        Me.ImgChk4.TabStop = False
        Me.ImgChk4.Visible = False
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(124, 90)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(9, 17)
        Me.Label14.TabIndex = 264
        Me.Label14.Text = ":"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(124, 34)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(9, 17)
        Me.Label13.TabIndex = 263
        Me.Label13.Text = ":"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(28, 90)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(57, 17)
        Me.Label4.TabIndex = 262
        Me.Label4.Text = "To time :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(12, 34)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(73, 17)
        Me.Label3.TabIndex = 261
        Me.Label3.Text = "From time :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ImgUnChk2
        '
        Me.ImgUnChk2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgUnChk2.Image = CType(resources.GetObject("ImgUnChk2.Image"), System.Drawing.Image)
        Me.ImgUnChk2.Location = New System.Drawing.Point(164, 42)
        Me.ImgUnChk2.Name = "ImgUnChk2"
        Me.ImgUnChk2.Size = New System.Drawing.Size(28, 23)
        Me.ImgUnChk2.TabIndex = 272
        Me.ImgUnChk2.TabStop = False
        '
        'ImgUnChk3
        '
        Me.ImgUnChk3.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgUnChk3.Image = CType(resources.GetObject("ImgUnChk3.Image"), System.Drawing.Image)
        Me.ImgUnChk3.Location = New System.Drawing.Point(164, 74)
        Me.ImgUnChk3.Name = "ImgUnChk3"
        Me.ImgUnChk3.Size = New System.Drawing.Size(28, 23)
        Me.ImgUnChk3.TabIndex = 273
        Me.ImgUnChk3.TabStop = False
        '
        'ImgUnChk4
        '
        Me.ImgUnChk4.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgUnChk4.Image = CType(resources.GetObject("ImgUnChk4.Image"), System.Drawing.Image)
        Me.ImgUnChk4.Location = New System.Drawing.Point(164, 98)
        Me.ImgUnChk4.Name = "ImgUnChk4"
        Me.ImgUnChk4.Size = New System.Drawing.Size(28, 23)
        Me.ImgUnChk4.TabIndex = 274
        Me.ImgUnChk4.TabStop = False
        '
        'ImgChk1
        '
        Me.ImgChk1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgChk1.Image = CType(resources.GetObject("ImgChk1.Image"), System.Drawing.Image)
        Me.ImgChk1.Location = New System.Drawing.Point(164, 18)
        Me.ImgChk1.Name = "ImgChk1"
        Me.ImgChk1.Size = New System.Drawing.Size(28, 23)
        Me.ImgChk1.TabIndex = 275
        Me.ImgChk1.TabStop = False
        Me.ImgChk1.Visible = False
        '
        'ImgUnChk1
        '
        Me.ImgUnChk1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgUnChk1.Image = CType(resources.GetObject("ImgUnChk1.Image"), System.Drawing.Image)
        Me.ImgUnChk1.Location = New System.Drawing.Point(164, 18)
        Me.ImgUnChk1.Name = "ImgUnChk1"
        Me.ImgUnChk1.Size = New System.Drawing.Size(28, 23)
        Me.ImgUnChk1.TabIndex = 276
        Me.ImgUnChk1.TabStop = False
        '
        'AppointmentsSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(291, 221)
        Me.ControlBox = False
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Button19)
        Me.Controls.Add(Me.Button18)
        Me.Controls.Add(Me.Button17)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(1, 236)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AppointmentsSetup"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.ImgChk2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgChk3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgChk4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnChk2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnChk3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnChk4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgChk1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnChk1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Text9 As System.Windows.Forms.TextBox
	Public WithEvents Text8 As System.Windows.Forms.TextBox
	Public WithEvents Text7 As System.Windows.Forms.TextBox
	Public WithEvents Text2 As System.Windows.Forms.TextBox
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents ImgChk2 As System.Windows.Forms.PictureBox
	Public WithEvents ImgChk3 As System.Windows.Forms.PictureBox
	Public WithEvents ImgChk4 As System.Windows.Forms.PictureBox
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents ImgUnChk2 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnChk3 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnChk4 As System.Windows.Forms.PictureBox
	Public WithEvents ImgChk1 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnChk1 As System.Windows.Forms.PictureBox
#End Region 
End Class
