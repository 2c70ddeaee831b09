<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PCCharge
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' A shown dialog that disposes itself only closes here (closing, unlike hiding, enables
		' again the forms its dialog disabled), lets the next PCCharge be a new one,
		' and is disposed once its dialog has ended (see XCHARGE.Dispose).
		If Disposing AndAlso Modal AndAlso IsHandleCreated Then
			Close()
			My.MyProject.Forms.m_PCCharge = Nothing
			AddHandler HandleDestroyed, AddressOf DisposeAfterDialog
			Return
		End If
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

	Private Sub DisposeAfterDialog(ByVal sender As Object, ByVal e As System.EventArgs)
		RemoveHandler HandleDestroyed, AddressOf DisposeAfterDialog
		Dispose()
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PCCharge))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Button21 = New System.Windows.Forms.Button
		Me.Button22 = New System.Windows.Forms.Button
		Me.Button19 = New System.Windows.Forms.Button
		Me.Button18 = New System.Windows.Forms.Button
		Me.Button17 = New System.Windows.Forms.Button
		Me.PictureBox1 = New System.Windows.Forms.PictureBox
		Me.PictureBox2 = New System.Windows.Forms.PictureBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.fraUser = New System.Windows.Forms.GroupBox
		Me.TextBox1 = New System.Windows.Forms.TextBox
		Me.Combo1 = New System.Windows.Forms.ComboBox
		Me.LabelKey = New System.Windows.Forms.Label
		Me.LabelSiteID = New System.Windows.Forms.Label
		Me.grpDataUS = New System.Windows.Forms.GroupBox
		Me.Text3 = New System.Windows.Forms.TextBox
		Me.TextAmount = New System.Windows.Forms.TextBox
		Me.Label24 = New System.Windows.Forms.Label
		Me.Label25 = New System.Windows.Forms.Label
		Me.fraMerchant = New System.Windows.Forms.GroupBox
		Me.TextBox2 = New System.Windows.Forms.TextBox
		Me.Label6 = New System.Windows.Forms.Label
		Me.txtMerchant = New System.Windows.Forms.TextBox
		Me.cboProc = New System.Windows.Forms.ComboBox
		Me.lblMerchant = New System.Windows.Forms.Label
		Me.lblProc = New System.Windows.Forms.Label
		Me.GroupBox6 = New System.Windows.Forms.GroupBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.txtSwipeTimeout = New System.Windows.Forms.TextBox
		Me.Label4 = New System.Windows.Forms.Label
		Me.cboUSBDevices = New System.Windows.Forms.ComboBox
		Me.lblUSB = New System.Windows.Forms.Label
		Me.Command18 = New System.Windows.Forms.Button
		Me.Button2 = New System.Windows.Forms.Button
		Me.Button1 = New System.Windows.Forms.Button
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.txtMXPort = New System.Windows.Forms.TextBox
		Me.txtMXIPaddress = New System.Windows.Forms.TextBox
		Me.Label19 = New System.Windows.Forms.Label
		Me.IPAddress = New System.Windows.Forms.Label
		Me.txtTroutD = New System.Windows.Forms.TextBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.fraUser.SuspendLayout()
		Me.grpDataUS.SuspendLayout()
		Me.fraMerchant.SuspendLayout()
		Me.GroupBox6.SuspendLayout()
		Me.GroupBox1.SuspendLayout()
		Me.SuspendLayout()
		'
		'Button21
		'
		Me.Button21.BackgroundImage = CType(resources.GetObject("Button21.BackgroundImage"), System.Drawing.Image)
		Me.Button21.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.Button21.FlatAppearance.BorderSize = 0
		Me.Button21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button21.ForeColor = System.Drawing.Color.White
		Me.Button21.Location = New System.Drawing.Point(273, 312)
		Me.Button21.Name = "Button21"
		Me.Button21.Size = New System.Drawing.Size(71, 60)
		Me.Button21.TabIndex = 185
		Me.Button21.Text = "Change Processor"
		Me.Button21.UseVisualStyleBackColor = True
		'
		'Button22
		'
		Me.Button22.BackgroundImage = CType(resources.GetObject("Button22.BackgroundImage"), System.Drawing.Image)
		Me.Button22.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.Button22.FlatAppearance.BorderSize = 0
		Me.Button22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button22.ForeColor = System.Drawing.Color.White
		Me.Button22.Location = New System.Drawing.Point(273, 241)
		Me.Button22.Name = "Button22"
		Me.Button22.Size = New System.Drawing.Size(71, 60)
		Me.Button22.TabIndex = 184
		Me.Button22.Text = "Cancel"
		Me.Button22.UseVisualStyleBackColor = True
		'
		'Button19
		'
		Me.Button19.BackgroundImage = CType(resources.GetObject("Button19.BackgroundImage"), System.Drawing.Image)
		Me.Button19.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.Button19.FlatAppearance.BorderSize = 0
		Me.Button19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button19.ForeColor = System.Drawing.Color.White
		Me.Button19.Location = New System.Drawing.Point(186, 241)
		Me.Button19.Name = "Button19"
		Me.Button19.Size = New System.Drawing.Size(71, 60)
		Me.Button19.TabIndex = 183
		Me.Button19.Text = "Credit Return"
		Me.Button19.UseVisualStyleBackColor = True
		'
		'Button18
		'
		Me.Button18.BackgroundImage = CType(resources.GetObject("Button18.BackgroundImage"), System.Drawing.Image)
		Me.Button18.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.Button18.FlatAppearance.BorderSize = 0
		Me.Button18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button18.ForeColor = System.Drawing.Color.White
		Me.Button18.Location = New System.Drawing.Point(99, 241)
		Me.Button18.Name = "Button18"
		Me.Button18.Size = New System.Drawing.Size(71, 60)
		Me.Button18.TabIndex = 181
		Me.Button18.Text = "Credit Void"
		Me.Button18.UseVisualStyleBackColor = True
		'
		'Button17
		'
		Me.Button17.BackgroundImage = CType(resources.GetObject("Button17.BackgroundImage"), System.Drawing.Image)
		Me.Button17.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.Button17.FlatAppearance.BorderSize = 0
		Me.Button17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button17.ForeColor = System.Drawing.Color.White
		Me.Button17.Location = New System.Drawing.Point(12, 241)
		Me.Button17.Name = "Button17"
		Me.Button17.Size = New System.Drawing.Size(71, 60)
		Me.Button17.TabIndex = 180
		Me.Button17.Text = "Credit Sale"
		Me.Button17.UseVisualStyleBackColor = True
		'
		'PictureBox1
		'
		Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
		Me.PictureBox1.Location = New System.Drawing.Point(383, 251)
		Me.PictureBox1.Name = "PictureBox1"
		Me.PictureBox1.Size = New System.Drawing.Size(100, 83)
		Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.PictureBox1.TabIndex = 190
		Me.PictureBox1.TabStop = False
		'
		'PictureBox2
		'
		Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
		Me.PictureBox2.Location = New System.Drawing.Point(483, 251)
		Me.PictureBox2.Name = "PictureBox2"
		Me.PictureBox2.Size = New System.Drawing.Size(238, 83)
		Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.PictureBox2.TabIndex = 191
		Me.PictureBox2.TabStop = False
		'
		'Label1
		'
		Me.Label1.Location = New System.Drawing.Point(380, 337)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(341, 34)
		Me.Label1.TabIndex = 192
		Me.Label1.Text = "The ""PCCharge"" and ""VeriFone"" brand and logo are registered trademarks of the V" & _
			"eriFone Corporation."
		'
		'fraUser
		'
		Me.fraUser.Controls.Add(Me.TextBox1)
		Me.fraUser.Controls.Add(Me.Combo1)
		Me.fraUser.Controls.Add(Me.LabelKey)
		Me.fraUser.Controls.Add(Me.LabelSiteID)
		Me.fraUser.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
		Me.fraUser.Location = New System.Drawing.Point(234, 12)
		Me.fraUser.Name = "fraUser"
		Me.fraUser.Size = New System.Drawing.Size(386, 91)
		Me.fraUser.TabIndex = 195
		Me.fraUser.TabStop = False
		Me.fraUser.Text = "PCCharge User Info"
		'
		'TextBox1
		'
		Me.TextBox1.AcceptsReturn = True
		Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.TextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TextBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
		Me.TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TextBox1.Location = New System.Drawing.Point(95, 58)
		Me.TextBox1.MaxLength = 0
		Me.TextBox1.Name = "TextBox1"
		Me.TextBox1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TextBox1.Size = New System.Drawing.Size(265, 21)
		Me.TextBox1.TabIndex = 1
		'
		'Combo1
		'
		Me.Combo1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Combo1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
		Me.Combo1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo1.Location = New System.Drawing.Point(95, 29)
		Me.Combo1.Name = "Combo1"
		Me.Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo1.Size = New System.Drawing.Size(265, 21)
		Me.Combo1.TabIndex = 0
		'
		'LabelKey
		'
		Me.LabelKey.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.LabelKey.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelKey.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelKey.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabelKey.Location = New System.Drawing.Point(23, 59)
		Me.LabelKey.Name = "LabelKey"
		Me.LabelKey.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelKey.Size = New System.Drawing.Size(65, 17)
		Me.LabelKey.TabIndex = 193
		Me.LabelKey.Text = "Password"
		Me.LabelKey.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'LabelSiteID
		'
		Me.LabelSiteID.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.LabelSiteID.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelSiteID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelSiteID.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabelSiteID.Location = New System.Drawing.Point(23, 25)
		Me.LabelSiteID.Name = "LabelSiteID"
		Me.LabelSiteID.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelSiteID.Size = New System.Drawing.Size(65, 31)
		Me.LabelSiteID.TabIndex = 192
		Me.LabelSiteID.Text = "UserID"
		Me.LabelSiteID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'grpDataUS
		'
		Me.grpDataUS.Controls.Add(Me.Text3)
		Me.grpDataUS.Controls.Add(Me.TextAmount)
		Me.grpDataUS.Controls.Add(Me.Label24)
		Me.grpDataUS.Controls.Add(Me.Label25)
		Me.grpDataUS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
		Me.grpDataUS.Location = New System.Drawing.Point(12, 12)
		Me.grpDataUS.Name = "grpDataUS"
		Me.grpDataUS.Size = New System.Drawing.Size(216, 107)
		Me.grpDataUS.TabIndex = 194
		Me.grpDataUS.TabStop = False
		Me.grpDataUS.Text = "Transaction Data"
		'
		'Text3
		'
		Me.Text3.AcceptsReturn = True
		Me.Text3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Text3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text3.Location = New System.Drawing.Point(123, 62)
		Me.Text3.MaxLength = 0
		Me.Text3.Name = "Text3"
		Me.Text3.ReadOnly = True
		Me.Text3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text3.Size = New System.Drawing.Size(81, 21)
		Me.Text3.TabIndex = 63
		'
		'TextAmount
		'
		Me.TextAmount.AcceptsReturn = True
		Me.TextAmount.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.TextAmount.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TextAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TextAmount.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TextAmount.Location = New System.Drawing.Point(123, 29)
		Me.TextAmount.MaxLength = 0
		Me.TextAmount.Name = "TextAmount"
		Me.TextAmount.ReadOnly = True
		Me.TextAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TextAmount.Size = New System.Drawing.Size(81, 21)
		Me.TextAmount.TabIndex = 62
		Me.TextAmount.Text = "0.00"
		'
		'Label24
		'
		Me.Label24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
		Me.Label24.ForeColor = System.Drawing.Color.Black
		Me.Label24.Location = New System.Drawing.Point(6, 63)
		Me.Label24.Name = "Label24"
		Me.Label24.Size = New System.Drawing.Size(82, 16)
		Me.Label24.TabIndex = 58
		Me.Label24.Text = "Invoice #"
		Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label25
		'
		Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
		Me.Label25.ForeColor = System.Drawing.Color.Black
		Me.Label25.Location = New System.Drawing.Point(6, 30)
		Me.Label25.Name = "Label25"
		Me.Label25.Size = New System.Drawing.Size(82, 16)
		Me.Label25.TabIndex = 50
		Me.Label25.Text = "Amount"
		Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'fraMerchant
		'
		Me.fraMerchant.Controls.Add(Me.TextBox2)
		Me.fraMerchant.Controls.Add(Me.Label6)
		Me.fraMerchant.Controls.Add(Me.txtMerchant)
		Me.fraMerchant.Controls.Add(Me.cboProc)
		Me.fraMerchant.Controls.Add(Me.lblMerchant)
		Me.fraMerchant.Controls.Add(Me.lblProc)
		Me.fraMerchant.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
		Me.fraMerchant.Location = New System.Drawing.Point(234, 109)
		Me.fraMerchant.Name = "fraMerchant"
		Me.fraMerchant.Size = New System.Drawing.Size(284, 126)
		Me.fraMerchant.TabIndex = 197
		Me.fraMerchant.TabStop = False
		Me.fraMerchant.Text = "Merchant Information"
		'
		'TextBox2
		'
		Me.TextBox2.AcceptsReturn = True
		Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.TextBox2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
		Me.TextBox2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TextBox2.Location = New System.Drawing.Point(141, 94)
		Me.TextBox2.MaxLength = 0
		Me.TextBox2.Name = "TextBox2"
		Me.TextBox2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.TextBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TextBox2.Size = New System.Drawing.Size(138, 21)
		Me.TextBox2.TabIndex = 4
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(10, 95)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(134, 17)
		Me.Label6.TabIndex = 195
		Me.Label6.Text = "Integration Password"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtMerchant
		'
		Me.txtMerchant.BackColor = System.Drawing.Color.Silver
		Me.txtMerchant.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
		Me.txtMerchant.Location = New System.Drawing.Point(141, 58)
		Me.txtMerchant.Name = "txtMerchant"
		Me.txtMerchant.Size = New System.Drawing.Size(136, 21)
		Me.txtMerchant.TabIndex = 3
		'
		'cboProc
		'
		Me.cboProc.BackColor = System.Drawing.Color.Silver
		Me.cboProc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
		Me.cboProc.FormattingEnabled = True
		Me.cboProc.Items.AddRange(New Object() {"ADSI", "BPAS", "CCRC", "CES", "NB", "BPS", "NDC", "HPTS", "LYNK", "NPC", "NOVA", "GSAR", "VISA", "NBS"})
		Me.cboProc.Location = New System.Drawing.Point(141, 24)
		Me.cboProc.Name = "cboProc"
		Me.cboProc.Size = New System.Drawing.Size(137, 21)
		Me.cboProc.TabIndex = 2
		'
		'lblMerchant
		'
		Me.lblMerchant.AutoSize = True
		Me.lblMerchant.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
		Me.lblMerchant.Location = New System.Drawing.Point(10, 61)
		Me.lblMerchant.Name = "lblMerchant"
		Me.lblMerchant.Size = New System.Drawing.Size(108, 13)
		Me.lblMerchant.TabIndex = 1
		Me.lblMerchant.Text = "Merchant Number"
		'
		'lblProc
		'
		Me.lblProc.AutoSize = True
		Me.lblProc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
		Me.lblProc.Location = New System.Drawing.Point(10, 27)
		Me.lblProc.Name = "lblProc"
		Me.lblProc.Size = New System.Drawing.Size(63, 13)
		Me.lblProc.TabIndex = 0
		Me.lblProc.Text = "Processor"
		'
		'GroupBox6
		'
		Me.GroupBox6.Controls.Add(Me.Label2)
		Me.GroupBox6.Controls.Add(Me.txtSwipeTimeout)
		Me.GroupBox6.Controls.Add(Me.Label4)
		Me.GroupBox6.Controls.Add(Me.cboUSBDevices)
		Me.GroupBox6.Controls.Add(Me.lblUSB)
		Me.GroupBox6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
		Me.GroupBox6.Location = New System.Drawing.Point(524, 109)
		Me.GroupBox6.Name = "GroupBox6"
		Me.GroupBox6.Size = New System.Drawing.Size(215, 126)
		Me.GroupBox6.TabIndex = 196
		Me.GroupBox6.TabStop = False
		Me.GroupBox6.Text = "USB HID Device Settings"
		'
		'Label2
		'
		Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!)
		Me.Label2.Location = New System.Drawing.Point(9, 64)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(197, 17)
		Me.Label2.TabIndex = 210
		Me.Label2.Text = "* Requires a USB HID Card Reader."
		'
		'txtSwipeTimeout
		'
		Me.txtSwipeTimeout.BackColor = System.Drawing.Color.Silver
		Me.txtSwipeTimeout.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
		Me.txtSwipeTimeout.Location = New System.Drawing.Point(121, 91)
		Me.txtSwipeTimeout.Name = "txtSwipeTimeout"
		Me.txtSwipeTimeout.Size = New System.Drawing.Size(47, 21)
		Me.txtSwipeTimeout.TabIndex = 201
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
		Me.Label4.Location = New System.Drawing.Point(6, 94)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(90, 13)
		Me.Label4.TabIndex = 200
		Me.Label4.Text = "Swipe Timeout"
		'
		'cboUSBDevices
		'
		Me.cboUSBDevices.BackColor = System.Drawing.Color.Silver
		Me.cboUSBDevices.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUSBDevices.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
		Me.cboUSBDevices.FormattingEnabled = True
		Me.cboUSBDevices.Location = New System.Drawing.Point(6, 43)
		Me.cboUSBDevices.Name = "cboUSBDevices"
		Me.cboUSBDevices.Size = New System.Drawing.Size(200, 21)
		Me.cboUSBDevices.TabIndex = 5
		'
		'lblUSB
		'
		Me.lblUSB.AutoSize = True
		Me.lblUSB.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
		Me.lblUSB.Location = New System.Drawing.Point(6, 27)
		Me.lblUSB.Name = "lblUSB"
		Me.lblUSB.Size = New System.Drawing.Size(125, 13)
		Me.lblUSB.TabIndex = 1
		Me.lblUSB.Text = "Select a Card Reader"
		'
		'Command18
		'
		Me.Command18.BackColor = System.Drawing.SystemColors.Control
		Me.Command18.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command18.Location = New System.Drawing.Point(626, 80)
		Me.Command18.Name = "Command18"
		Me.Command18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command18.Size = New System.Drawing.Size(113, 21)
		Me.Command18.TabIndex = 204
		Me.Command18.Text = "Remove Account"
		Me.Command18.UseVisualStyleBackColor = False
		'
		'Button2
		'
		Me.Button2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
		Me.Button2.Location = New System.Drawing.Point(626, 52)
		Me.Button2.Name = "Button2"
		Me.Button2.Size = New System.Drawing.Size(113, 21)
		Me.Button2.TabIndex = 206
		Me.Button2.Text = "Clear Fields"
		Me.Button2.UseVisualStyleBackColor = True
		'
		'Button1
		'
		Me.Button1.BackColor = System.Drawing.SystemColors.Control
		Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Button1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Button1.Location = New System.Drawing.Point(626, 22)
		Me.Button1.Name = "Button1"
		Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Button1.Size = New System.Drawing.Size(113, 21)
		Me.Button1.TabIndex = 205
		Me.Button1.Text = "Save Account"
		Me.Button1.UseVisualStyleBackColor = False
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.txtMXPort)
		Me.GroupBox1.Controls.Add(Me.txtMXIPaddress)
		Me.GroupBox1.Controls.Add(Me.Label19)
		Me.GroupBox1.Controls.Add(Me.IPAddress)
		Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
		Me.GroupBox1.Location = New System.Drawing.Point(12, 125)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(216, 110)
		Me.GroupBox1.TabIndex = 207
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "IP Settings"
		'
		'txtMXPort
		'
		Me.txtMXPort.BackColor = System.Drawing.Color.Silver
		Me.txtMXPort.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
		Me.txtMXPort.Location = New System.Drawing.Point(87, 63)
		Me.txtMXPort.Name = "txtMXPort"
		Me.txtMXPort.Size = New System.Drawing.Size(78, 21)
		Me.txtMXPort.TabIndex = 7
		'
		'txtMXIPaddress
		'
		Me.txtMXIPaddress.BackColor = System.Drawing.Color.Silver
		Me.txtMXIPaddress.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
		Me.txtMXIPaddress.Location = New System.Drawing.Point(87, 27)
		Me.txtMXIPaddress.Name = "txtMXIPaddress"
		Me.txtMXIPaddress.Size = New System.Drawing.Size(123, 21)
		Me.txtMXIPaddress.TabIndex = 6
		'
		'Label19
		'
		Me.Label19.AutoSize = True
		Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
		Me.Label19.Location = New System.Drawing.Point(6, 66)
		Me.Label19.Name = "Label19"
		Me.Label19.Size = New System.Drawing.Size(31, 13)
		Me.Label19.TabIndex = 205
		Me.Label19.Text = "Port"
		'
		'IPAddress
		'
		Me.IPAddress.AutoSize = True
		Me.IPAddress.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
		Me.IPAddress.Location = New System.Drawing.Point(6, 30)
		Me.IPAddress.Name = "IPAddress"
		Me.IPAddress.Size = New System.Drawing.Size(68, 13)
		Me.IPAddress.TabIndex = 204
		Me.IPAddress.Text = "IP Address"
		'
		'txtTroutD
		'
		Me.txtTroutD.Location = New System.Drawing.Point(645, 352)
		Me.txtTroutD.Name = "txtTroutD"
		Me.txtTroutD.Size = New System.Drawing.Size(100, 20)
		Me.txtTroutD.TabIndex = 208
		Me.txtTroutD.Visible = False
		'
		'Label3
		'
		Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!)
		Me.Label3.Location = New System.Drawing.Point(2, 336)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(207, 42)
		Me.Label3.TabIndex = 209
		Me.Label3.Text = "* The User Info,  IP Settings and Merchant Information that you set in here, must" & _
			" match your PCCharge settings."
		'
		'Label5
		'
		Me.Label5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.Color.Red
		Me.Label5.Location = New System.Drawing.Point(1, 304)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(266, 81)
		Me.Label5.TabIndex = 210
		Me.Label5.Text = "PLEASE SWIPE CARD NOW AND WAIT... It may take a few seconds before a result is dis" & _
			"played."
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Label5.Visible = False
		'
		'PCCharge
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(752, 378)
		Me.ControlBox = False
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.txtTroutD)
		Me.Controls.Add(Me.GroupBox1)
		Me.Controls.Add(Me.Command18)
		Me.Controls.Add(Me.Button2)
		Me.Controls.Add(Me.Button1)
		Me.Controls.Add(Me.fraMerchant)
		Me.Controls.Add(Me.GroupBox6)
		Me.Controls.Add(Me.fraUser)
		Me.Controls.Add(Me.grpDataUS)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.PictureBox2)
		Me.Controls.Add(Me.PictureBox1)
		Me.Controls.Add(Me.Button21)
		Me.Controls.Add(Me.Button22)
		Me.Controls.Add(Me.Button19)
		Me.Controls.Add(Me.Button18)
		Me.Controls.Add(Me.Button17)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(1, 1)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "PCCharge"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.fraUser.ResumeLayout(False)
		Me.fraUser.PerformLayout()
		Me.grpDataUS.ResumeLayout(False)
		Me.grpDataUS.PerformLayout()
		Me.fraMerchant.ResumeLayout(False)
		Me.fraMerchant.PerformLayout()
		Me.GroupBox6.ResumeLayout(False)
		Me.GroupBox6.PerformLayout()
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents Button21 As System.Windows.Forms.Button
	Friend WithEvents Button22 As System.Windows.Forms.Button
	Friend WithEvents Button19 As System.Windows.Forms.Button
	Friend WithEvents Button18 As System.Windows.Forms.Button
	Friend WithEvents Button17 As System.Windows.Forms.Button
	Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
	Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents fraUser As System.Windows.Forms.GroupBox
	Public WithEvents TextBox1 As System.Windows.Forms.TextBox
	Public WithEvents Combo1 As System.Windows.Forms.ComboBox
	Public WithEvents LabelKey As System.Windows.Forms.Label
	Public WithEvents LabelSiteID As System.Windows.Forms.Label
	Friend WithEvents grpDataUS As System.Windows.Forms.GroupBox
	Public WithEvents Text3 As System.Windows.Forms.TextBox
	Public WithEvents TextAmount As System.Windows.Forms.TextBox
	Friend WithEvents Label24 As System.Windows.Forms.Label
	Friend WithEvents Label25 As System.Windows.Forms.Label
	Friend WithEvents fraMerchant As System.Windows.Forms.GroupBox
	Friend WithEvents txtMerchant As System.Windows.Forms.TextBox
	Friend WithEvents cboProc As System.Windows.Forms.ComboBox
	Friend WithEvents lblMerchant As System.Windows.Forms.Label
	Friend WithEvents lblProc As System.Windows.Forms.Label
	Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
	Friend WithEvents cboUSBDevices As System.Windows.Forms.ComboBox
	Friend WithEvents lblUSB As System.Windows.Forms.Label
	Public WithEvents Command18 As System.Windows.Forms.Button
	Friend WithEvents Button2 As System.Windows.Forms.Button
	Public WithEvents Button1 As System.Windows.Forms.Button
	Friend WithEvents txtSwipeTimeout As System.Windows.Forms.TextBox
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents txtMXPort As System.Windows.Forms.TextBox
	Friend WithEvents txtMXIPaddress As System.Windows.Forms.TextBox
	Friend WithEvents Label19 As System.Windows.Forms.Label
	Friend WithEvents IPAddress As System.Windows.Forms.Label
	Friend WithEvents txtTroutD As System.Windows.Forms.TextBox
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents TextBox2 As System.Windows.Forms.TextBox
	Public WithEvents Label6 As System.Windows.Forms.Label
#End Region 
End Class
