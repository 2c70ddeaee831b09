<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form56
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
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents ImgUnOpt6 As System.Windows.Forms.PictureBox
	Public WithEvents ImgOpt6 As System.Windows.Forms.PictureBox
	Public WithEvents ImgOpt5 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnOpt5 As System.Windows.Forms.PictureBox
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Combo2 As System.Windows.Forms.ComboBox
	Public WithEvents Frame5 As System.Windows.Forms.GroupBox
	Public WithEvents Label18 As System.Windows.Forms.Label
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents ImgUnOpt3 As System.Windows.Forms.PictureBox
	Public WithEvents ImgOpt3 As System.Windows.Forms.PictureBox
	Public WithEvents ImgOpt4 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnOpt4 As System.Windows.Forms.PictureBox
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents Text9 As System.Windows.Forms.TextBox
	Public WithEvents Text8 As System.Windows.Forms.TextBox
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label25 As System.Windows.Forms.Label
	Public WithEvents Label24 As System.Windows.Forms.Label
	Public WithEvents ImgUnOpt24 As System.Windows.Forms.PictureBox
	Public WithEvents ImgOpt24 As System.Windows.Forms.PictureBox
	Public WithEvents ImgOpt7 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnOpt8 As System.Windows.Forms.PictureBox
	Public WithEvents ImgOpt25 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnOpt7 As System.Windows.Forms.PictureBox
	Public WithEvents ImgOpt8 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnOpt25 As System.Windows.Forms.PictureBox
	Public WithEvents Frame10 As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form56))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ImgUnOpt6 = New System.Windows.Forms.PictureBox()
        Me.ImgOpt6 = New System.Windows.Forms.PictureBox()
        Me.ImgOpt5 = New System.Windows.Forms.PictureBox()
        Me.ImgUnOpt5 = New System.Windows.Forms.PictureBox()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me.Combo2 = New System.Windows.Forms.ComboBox()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ImgUnOpt3 = New System.Windows.Forms.PictureBox()
        Me.ImgOpt3 = New System.Windows.Forms.PictureBox()
        Me.ImgOpt4 = New System.Windows.Forms.PictureBox()
        Me.ImgUnOpt4 = New System.Windows.Forms.PictureBox()
        Me.Frame10 = New System.Windows.Forms.GroupBox()
        Me.Text9 = New System.Windows.Forms.TextBox()
        Me.Text8 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ImgUnOpt24 = New System.Windows.Forms.PictureBox()
        Me.ImgOpt24 = New System.Windows.Forms.PictureBox()
        Me.ImgOpt7 = New System.Windows.Forms.PictureBox()
        Me.ImgUnOpt8 = New System.Windows.Forms.PictureBox()
        Me.ImgOpt25 = New System.Windows.Forms.PictureBox()
        Me.ImgUnOpt7 = New System.Windows.Forms.PictureBox()
        Me.ImgOpt8 = New System.Windows.Forms.PictureBox()
        Me.ImgUnOpt25 = New System.Windows.Forms.PictureBox()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Frame1.SuspendLayout()
        CType(Me.ImgUnOpt6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgOpt6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgOpt5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnOpt5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame5.SuspendLayout()
        Me.Frame3.SuspendLayout()
        CType(Me.ImgUnOpt3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgOpt3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgOpt4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnOpt4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame10.SuspendLayout()
        CType(Me.ImgUnOpt24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgOpt24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgOpt7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnOpt8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgOpt25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnOpt7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgOpt8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnOpt25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.ImgUnOpt6)
        Me.Frame1.Controls.Add(Me.ImgOpt6)
        Me.Frame1.Controls.Add(Me.ImgOpt5)
        Me.Frame1.Controls.Add(Me.ImgUnOpt5)
        Me.Frame1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 288)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(633, 57)
        Me.Frame1.TabIndex = 11
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Currency's Decimal Places"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(40, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(213, 17)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Two Decimal places (9.99)"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(325, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(292, 17)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Three Decimal Places (9.999)"
        '
        'ImgUnOpt6
        '
        Me.ImgUnOpt6.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgUnOpt6.Image = CType(resources.GetObject("ImgUnOpt6.Image"), System.Drawing.Image)
        Me.ImgUnOpt6.Location = New System.Drawing.Point(293, 17)
        Me.ImgUnOpt6.Name = "ImgUnOpt6"
        Me.ImgUnOpt6.Size = New System.Drawing.Size(29, 29)
        Me.ImgUnOpt6.TabIndex = 14
        Me.ImgUnOpt6.TabStop = False
        '
        'ImgOpt6
        '
        Me.ImgOpt6.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgOpt6.Image = CType(resources.GetObject("ImgOpt6.Image"), System.Drawing.Image)
        Me.ImgOpt6.Location = New System.Drawing.Point(293, 17)
        Me.ImgOpt6.Name = "ImgOpt6"
        Me.ImgOpt6.Size = New System.Drawing.Size(29, 29)
        Me.ImgOpt6.TabIndex = 15
        Me.ImgOpt6.TabStop = False
        Me.ImgOpt6.Visible = False
        '
        'ImgOpt5
        '
        Me.ImgOpt5.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgOpt5.Image = CType(resources.GetObject("ImgOpt5.Image"), System.Drawing.Image)
        Me.ImgOpt5.Location = New System.Drawing.Point(8, 16)
        Me.ImgOpt5.Name = "ImgOpt5"
        Me.ImgOpt5.Size = New System.Drawing.Size(29, 29)
        Me.ImgOpt5.TabIndex = 16
        Me.ImgOpt5.TabStop = False
        '
        'ImgUnOpt5
        '
        Me.ImgUnOpt5.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgUnOpt5.Image = CType(resources.GetObject("ImgUnOpt5.Image"), System.Drawing.Image)
        Me.ImgUnOpt5.Location = New System.Drawing.Point(8, 16)
        Me.ImgUnOpt5.Name = "ImgUnOpt5"
        Me.ImgUnOpt5.Size = New System.Drawing.Size(29, 29)
        Me.ImgUnOpt5.TabIndex = 17
        Me.ImgUnOpt5.TabStop = False
        Me.ImgUnOpt5.Visible = False
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Frame5.Controls.Add(Me.Combo2)
        Me.Frame5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(8, 200)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(633, 81)
        Me.Frame5.TabIndex = 6
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Currency Selection"
        '
        'Combo2
        '
        Me.Combo2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Combo2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo2.ForeColor = System.Drawing.Color.Black
        Me.Combo2.Location = New System.Drawing.Point(16, 32)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo2.Size = New System.Drawing.Size(601, 24)
        Me.Combo2.Sorted = True
        Me.Combo2.TabIndex = 20
        Me.Combo2.Text = "United States of America - Dollars - $"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Frame3.Controls.Add(Me.Label18)
        Me.Frame3.Controls.Add(Me.Label17)
        Me.Frame3.Controls.Add(Me.ImgUnOpt3)
        Me.Frame3.Controls.Add(Me.ImgOpt3)
        Me.Frame3.Controls.Add(Me.ImgOpt4)
        Me.Frame3.Controls.Add(Me.ImgUnOpt4)
        Me.Frame3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 136)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(633, 57)
        Me.Frame3.TabIndex = 5
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Tax Insertion"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(376, 17)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(253, 29)
        Me.Label18.TabIndex = 10
        Me.Label18.Text = "Included in the prices pre-sale VAT, GST, PST, HST... (Europe, Australia, Asia...)"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(80, 16)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(249, 29)
        Me.Label17.TabIndex = 9
        Me.Label17.Text = "Added in the end as a total to the sale total (USA)"
        '
        'ImgUnOpt3
        '
        Me.ImgUnOpt3.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgUnOpt3.Image = CType(resources.GetObject("ImgUnOpt3.Image"), System.Drawing.Image)
        Me.ImgUnOpt3.Location = New System.Drawing.Point(344, 17)
        Me.ImgUnOpt3.Name = "ImgUnOpt3"
        Me.ImgUnOpt3.Size = New System.Drawing.Size(29, 29)
        Me.ImgUnOpt3.TabIndex = 11
        Me.ImgUnOpt3.TabStop = False
        '
        'ImgOpt3
        '
        Me.ImgOpt3.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgOpt3.Image = CType(resources.GetObject("ImgOpt3.Image"), System.Drawing.Image)
        Me.ImgOpt3.Location = New System.Drawing.Point(344, 17)
        Me.ImgOpt3.Name = "ImgOpt3"
        Me.ImgOpt3.Size = New System.Drawing.Size(29, 29)
        Me.ImgOpt3.TabIndex = 12
        Me.ImgOpt3.TabStop = False
        Me.ImgOpt3.Visible = False
        '
        'ImgOpt4
        '
        Me.ImgOpt4.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgOpt4.Image = CType(resources.GetObject("ImgOpt4.Image"), System.Drawing.Image)
        Me.ImgOpt4.Location = New System.Drawing.Point(48, 16)
        Me.ImgOpt4.Name = "ImgOpt4"
        Me.ImgOpt4.Size = New System.Drawing.Size(29, 29)
        Me.ImgOpt4.TabIndex = 13
        Me.ImgOpt4.TabStop = False
        '
        'ImgUnOpt4
        '
        Me.ImgUnOpt4.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgUnOpt4.Image = CType(resources.GetObject("ImgUnOpt4.Image"), System.Drawing.Image)
        Me.ImgUnOpt4.Location = New System.Drawing.Point(48, 16)
        Me.ImgUnOpt4.Name = "ImgUnOpt4"
        Me.ImgUnOpt4.Size = New System.Drawing.Size(29, 29)
        Me.ImgUnOpt4.TabIndex = 14
        Me.ImgUnOpt4.TabStop = False
        Me.ImgUnOpt4.Visible = False
        '
        'Frame10
        '
        Me.Frame10.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Frame10.Controls.Add(Me.Text9)
        Me.Frame10.Controls.Add(Me.Text8)
        Me.Frame10.Controls.Add(Me.Label6)
        Me.Frame10.Controls.Add(Me.Label5)
        Me.Frame10.Controls.Add(Me.Label16)
        Me.Frame10.Controls.Add(Me.Label15)
        Me.Frame10.Controls.Add(Me.Label25)
        Me.Frame10.Controls.Add(Me.Label24)
        Me.Frame10.Controls.Add(Me.ImgUnOpt24)
        Me.Frame10.Controls.Add(Me.ImgOpt24)
        Me.Frame10.Controls.Add(Me.ImgOpt7)
        Me.Frame10.Controls.Add(Me.ImgUnOpt8)
        Me.Frame10.Controls.Add(Me.ImgOpt25)
        Me.Frame10.Controls.Add(Me.ImgUnOpt7)
        Me.Frame10.Controls.Add(Me.ImgOpt8)
        Me.Frame10.Controls.Add(Me.ImgUnOpt25)
        Me.Frame10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame10.Location = New System.Drawing.Point(8, 8)
        Me.Frame10.Name = "Frame10"
        Me.Frame10.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame10.Size = New System.Drawing.Size(633, 121)
        Me.Frame10.TabIndex = 2
        Me.Frame10.TabStop = False
        Me.Frame10.Text = "Tax Format"
        '
        'Text9
        '
        Me.Text9.AcceptsReturn = True
        Me.Text9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text9.ForeColor = System.Drawing.Color.Black
        Me.Text9.Location = New System.Drawing.Point(528, 24)
        Me.Text9.MaxLength = 0
        Me.Text9.Name = "Text9"
        Me.Text9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text9.Size = New System.Drawing.Size(81, 23)
        Me.Text9.TabIndex = 1
        Me.Text9.Text = "Tax #2"
        '
        'Text8
        '
        Me.Text8.AcceptsReturn = True
        Me.Text8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text8.ForeColor = System.Drawing.Color.Black
        Me.Text8.Location = New System.Drawing.Point(328, 24)
        Me.Text8.MaxLength = 0
        Me.Text8.Name = "Text8"
        Me.Text8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text8.Size = New System.Drawing.Size(81, 23)
        Me.Text8.TabIndex = 0
        Me.Text8.Text = "Tax"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(376, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(249, 41)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "The two taxes are co-dependent:            Tax1 = Taxing the item(s) price                Tax2 = Taxing [ the item(s) price + Tax1 ]"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(56, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(257, 41)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Both taxes are independent of one another:    Tax1 = Taxing the item(s) price                  Tax2 = Taxing the item(s) price"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(152, 24)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(73, 17)
        Me.Label16.TabIndex = 8
        Me.Label16.Text = "Two Taxes"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(40, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(81, 17)
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "Single Tax"
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(400, 24)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(121, 17)
        Me.Label25.TabIndex = 4
        Me.Label25.Text = "Second Tax Name:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(224, 24)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(97, 17)
        Me.Label24.TabIndex = 3
        Me.Label24.Text = "First Tax Name:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ImgUnOpt24
        '
        Me.ImgUnOpt24.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgUnOpt24.Image = CType(resources.GetObject("ImgUnOpt24.Image"), System.Drawing.Image)
        Me.ImgUnOpt24.Location = New System.Drawing.Point(120, 16)
        Me.ImgUnOpt24.Name = "ImgUnOpt24"
        Me.ImgUnOpt24.Size = New System.Drawing.Size(29, 29)
        Me.ImgUnOpt24.TabIndex = 25
        Me.ImgUnOpt24.TabStop = False
        '
        'ImgOpt24
        '
        Me.ImgOpt24.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgOpt24.Image = CType(resources.GetObject("ImgOpt24.Image"), System.Drawing.Image)
        Me.ImgOpt24.Location = New System.Drawing.Point(120, 16)
        Me.ImgOpt24.Name = "ImgOpt24"
        Me.ImgOpt24.Size = New System.Drawing.Size(29, 29)
        Me.ImgOpt24.TabIndex = 26
        Me.ImgOpt24.TabStop = False
        Me.ImgOpt24.Visible = False
        '
        'ImgOpt7
        '
        Me.ImgOpt7.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgOpt7.Image = CType(resources.GetObject("ImgOpt7.Image"), System.Drawing.Image)
        Me.ImgOpt7.Location = New System.Drawing.Point(24, 72)
        Me.ImgOpt7.Name = "ImgOpt7"
        Me.ImgOpt7.Size = New System.Drawing.Size(29, 29)
        Me.ImgOpt7.TabIndex = 27
        Me.ImgOpt7.TabStop = False
        '
        'ImgUnOpt8
        '
        Me.ImgUnOpt8.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgUnOpt8.Image = CType(resources.GetObject("ImgUnOpt8.Image"), System.Drawing.Image)
        Me.ImgUnOpt8.Location = New System.Drawing.Point(344, 72)
        Me.ImgUnOpt8.Name = "ImgUnOpt8"
        Me.ImgUnOpt8.Size = New System.Drawing.Size(29, 29)
        Me.ImgUnOpt8.TabIndex = 28
        Me.ImgUnOpt8.TabStop = False
        '
        'ImgOpt25
        '
        Me.ImgOpt25.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgOpt25.Image = CType(resources.GetObject("ImgOpt25.Image"), System.Drawing.Image)
        Me.ImgOpt25.Location = New System.Drawing.Point(8, 16)
        Me.ImgOpt25.Name = "ImgOpt25"
        Me.ImgOpt25.Size = New System.Drawing.Size(29, 29)
        Me.ImgOpt25.TabIndex = 29
        Me.ImgOpt25.TabStop = False
        '
        'ImgUnOpt7
        '
        Me.ImgUnOpt7.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgUnOpt7.Image = CType(resources.GetObject("ImgUnOpt7.Image"), System.Drawing.Image)
        Me.ImgUnOpt7.Location = New System.Drawing.Point(24, 72)
        Me.ImgUnOpt7.Name = "ImgUnOpt7"
        Me.ImgUnOpt7.Size = New System.Drawing.Size(29, 29)
        Me.ImgUnOpt7.TabIndex = 30
        Me.ImgUnOpt7.TabStop = False
        '
        'ImgOpt8
        '
        Me.ImgOpt8.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgOpt8.Image = CType(resources.GetObject("ImgOpt8.Image"), System.Drawing.Image)
        Me.ImgOpt8.Location = New System.Drawing.Point(344, 72)
        Me.ImgOpt8.Name = "ImgOpt8"
        Me.ImgOpt8.Size = New System.Drawing.Size(29, 29)
        Me.ImgOpt8.TabIndex = 31
        Me.ImgOpt8.TabStop = False
        '
        'ImgUnOpt25
        '
        Me.ImgUnOpt25.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgUnOpt25.Image = CType(resources.GetObject("ImgUnOpt25.Image"), System.Drawing.Image)
        Me.ImgUnOpt25.Location = New System.Drawing.Point(8, 16)
        Me.ImgUnOpt25.Name = "ImgUnOpt25"
        Me.ImgUnOpt25.Size = New System.Drawing.Size(29, 29)
        Me.ImgUnOpt25.TabIndex = 32
        Me.ImgUnOpt25.TabStop = False
        Me.ImgUnOpt25.Visible = False
        '
        'Button19
        '
        Me.Button19.BackgroundImage = My.Resources.Resources.Button5
        Me.Button19.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button19.FlatAppearance.BorderSize = 0
        Me.Button19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button19.ForeColor = System.Drawing.Color.White
        Me.Button19.Location = New System.Drawing.Point(488, 352)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(71, 60)
        Me.Button19.TabIndex = 173
        Me.Button19.Text = "Restore Defaults"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.BackgroundImage = My.Resources.Resources.Button5
        Me.Button20.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button20.FlatAppearance.BorderSize = 0
        Me.Button20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button20.ForeColor = System.Drawing.Color.White
        Me.Button20.Location = New System.Drawing.Point(568, 352)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(71, 60)
        Me.Button20.TabIndex = 172
        Me.Button20.Text = "Main Menu"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.BackgroundImage = My.Resources.Resources.Button5
        Me.Button18.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button18.FlatAppearance.BorderSize = 0
        Me.Button18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button18.ForeColor = System.Drawing.Color.White
        Me.Button18.Location = New System.Drawing.Point(408, 352)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(71, 60)
        Me.Button18.TabIndex = 171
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
        Me.Button17.Location = New System.Drawing.Point(8, 352)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(71, 60)
        Me.Button17.TabIndex = 170
        Me.Button17.Text = "Add a Currency"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Form56
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(649, 417)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button19)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Button20)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.Button18)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame10)
        Me.Controls.Add(Me.Button17)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(1, 1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form56"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.ResumeLayout(False)
        CType(Me.ImgUnOpt6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgOpt6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgOpt5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnOpt5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame5.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        CType(Me.ImgUnOpt3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgOpt3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgOpt4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnOpt4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame10.ResumeLayout(False)
        Me.Frame10.PerformLayout()
        CType(Me.ImgUnOpt24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgOpt24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgOpt7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnOpt8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgOpt25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnOpt7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgOpt8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnOpt25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
End Class
