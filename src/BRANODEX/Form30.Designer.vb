Imports PM
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form30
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
	Public WithEvents List2 As System.Windows.Forms.ListBox
	Public WithEvents List1 As System.Windows.Forms.ListBox
	Public WithEvents Text2 As System.Windows.Forms.TextBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents ImgChk1 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnChk1 As System.Windows.Forms.PictureBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form30))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.List1 = New System.Windows.Forms.ListBox
		Me.List2 = New System.Windows.Forms.ListBox
		Me.Text2 = New System.Windows.Forms.TextBox
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.ImgChk1 = New System.Windows.Forms.PictureBox
		Me.ImgUnChk1 = New System.Windows.Forms.PictureBox
		Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
		Me.Button19 = New System.Windows.Forms.Button
		Me.Button18 = New System.Windows.Forms.Button
		Me.Button17 = New System.Windows.Forms.Button
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		CType(Me.ImgChk1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgUnChk1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.List1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.List1.Cursor = System.Windows.Forms.Cursors.Default
		Me.List1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.List1.ForeColor = System.Drawing.Color.Black
		Me.List1.Location = New System.Drawing.Point(8, 72)
		Me.List1.Name = "List1"
		Me.List1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.List1.Size = New System.Drawing.Size(215, 212)
		Me.List1.TabIndex = 3
		Me.ToolTip1.SetToolTip(Me.List1, "To copy and paste an Item# from the results, just click on the Item# and then pa" & _
				"ste it anywhere.")
		Me.List2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.List2.Cursor = System.Windows.Forms.Cursors.Default
		Me.List2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.List2.ForeColor = System.Drawing.Color.Black
		Me.List2.Location = New System.Drawing.Point(200, 72)
		Me.List2.Name = "List2"
		Me.List2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.List2.Size = New System.Drawing.Size(353, 212)
		Me.List2.TabIndex = 4
		Me.ToolTip1.SetToolTip(Me.List2, "To enter an item from this search, into the main sales-screen, for sale, simply d" & _
				"ouble-click on the Item#.")
		Me.Text2.AcceptsReturn = True
		Me.Text2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text2.ForeColor = System.Drawing.Color.Black
		Me.Text2.Location = New System.Drawing.Point(136, 24)
		Me.Text2.MaxLength = 0
		Me.Text2.Name = "Text2"
		Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text2.Size = New System.Drawing.Size(241, 23)
		Me.Text2.TabIndex = 0
		Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(432, 16)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(105, 31)
		Me.Label4.TabIndex = 6
		Me.Label4.Text = "Search only items in stock"
		Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(208, 56)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(193, 17)
		Me.Label1.TabIndex = 5
		Me.Label1.Text = "Item Description"
		Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(8, 56)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(193, 17)
		Me.Label2.TabIndex = 2
		Me.Label2.Text = "Item #"
		Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(8, 24)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(121, 17)
		Me.Label3.TabIndex = 1
		Me.Label3.Text = "Item Description"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.ImgChk1.Cursor = System.Windows.Forms.Cursors.Default
		Me.ImgChk1.Image = CType(resources.GetObject("ImgChk1.Image"), System.Drawing.Image)
		Me.ImgChk1.Location = New System.Drawing.Point(400, 16)
		Me.ImgChk1.Name = "ImgChk1"
		Me.ImgChk1.Size = New System.Drawing.Size(28, 23)
		Me.ImgChk1.TabIndex = 10
		Me.ImgChk1.TabStop = False
		Me.ImgChk1.Visible = False
		Me.ImgUnChk1.Cursor = System.Windows.Forms.Cursors.Default
		Me.ImgUnChk1.Image = CType(resources.GetObject("ImgUnChk1.Image"), System.Drawing.Image)
		Me.ImgUnChk1.Location = New System.Drawing.Point(400, 16)
		Me.ImgUnChk1.Name = "ImgUnChk1"
		Me.ImgUnChk1.Size = New System.Drawing.Size(28, 23)
		Me.ImgUnChk1.TabIndex = 11
		Me.ImgUnChk1.TabStop = False
		Me.Button19.BackgroundImage = My.Resources.Button5
		Me.Button19.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.Button19.FlatAppearance.BorderSize = 0
		Me.Button19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button19.ForeColor = System.Drawing.Color.White
		Me.Button19.Location = New System.Drawing.Point(482, 290)
		Me.Button19.Name = "Button19"
		Me.Button19.Size = New System.Drawing.Size(71, 60)
		Me.Button19.TabIndex = 172
		Me.Button19.Text = "Main Menu"
		Me.Button19.UseVisualStyleBackColor = True
		Me.Button18.BackgroundImage = My.Resources.Button5
		Me.Button18.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.Button18.FlatAppearance.BorderSize = 0
		Me.Button18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button18.ForeColor = System.Drawing.Color.White
		Me.Button18.Location = New System.Drawing.Point(234, 290)
		Me.Button18.Name = "Button18"
		Me.Button18.Size = New System.Drawing.Size(71, 60)
		Me.Button18.TabIndex = 171
		Me.Button18.Text = "Clear All"
		Me.Button18.UseVisualStyleBackColor = True
		Me.Button17.BackgroundImage = My.Resources.Button5
		Me.Button17.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.Button17.FlatAppearance.BorderSize = 0
		Me.Button17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button17.ForeColor = System.Drawing.Color.White
		Me.Button17.Location = New System.Drawing.Point(10, 290)
		Me.Button17.Name = "Button17"
		Me.Button17.Size = New System.Drawing.Size(71, 60)
		Me.Button17.TabIndex = 170
		Me.Button17.Text = "Submit"
		Me.Button17.UseVisualStyleBackColor = True
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(558, 359)
		Me.ControlBox = False
		Me.Controls.Add(Me.List2)
		Me.Controls.Add(Me.Button19)
		Me.Controls.Add(Me.Button18)
		Me.Controls.Add(Me.Button17)
		Me.Controls.Add(Me.List1)
		Me.Controls.Add(Me.Text2)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.ImgChk1)
		Me.Controls.Add(Me.ImgUnChk1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(1, 1)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "Form30"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ToolTip1.SetToolTip(Me, "To enter an item from this search, into the main sales-screen, for sale, simply d" & _
				"ouble-click on the Item#.")
		CType(Me.ImgChk1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgUnChk1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
	Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
	Friend WithEvents Button19 As System.Windows.Forms.Button
	Friend WithEvents Button18 As System.Windows.Forms.Button
	Friend WithEvents Button17 As System.Windows.Forms.Button
	Friend WithEvents Timer1 As System.Windows.Forms.Timer
#End Region
End Class
