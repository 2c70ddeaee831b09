Imports PM
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class BulkDeletion
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BulkDeletion))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Text6 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ImgOpt2 = New System.Windows.Forms.PictureBox()
        Me.ImgUnOpt2 = New System.Windows.Forms.PictureBox()
        Me.ImgOpt1 = New System.Windows.Forms.PictureBox()
        Me.ImgUnOpt1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ImgOpt3 = New System.Windows.Forms.PictureBox()
        Me.ImgOpt4 = New System.Windows.Forms.PictureBox()
        Me.ImgUnOpt3 = New System.Windows.Forms.PictureBox()
        Me.ImgUnOpt4 = New System.Windows.Forms.PictureBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Text3 = New System.Windows.Forms.TextBox()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ImgOpt5 = New System.Windows.Forms.PictureBox()
        Me.ImgOpt6 = New System.Windows.Forms.PictureBox()
        Me.ImgUnOpt5 = New System.Windows.Forms.PictureBox()
        Me.ImgUnOpt6 = New System.Windows.Forms.PictureBox()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Frame2.SuspendLayout()
        CType(Me.ImgOpt2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnOpt2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgOpt1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnOpt1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.ImgOpt3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgOpt4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnOpt3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnOpt4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.ImgOpt5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgOpt6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnOpt5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnOpt6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Frame2.Controls.Add(Me.Text1)
        Me.Frame2.Controls.Add(Me.Text6)
        Me.Frame2.Controls.Add(Me.Label3)
        Me.Frame2.Controls.Add(Me.Label4)
        Me.Frame2.Controls.Add(Me.Button2)
        Me.Frame2.Controls.Add(Me.Label9)
        Me.Frame2.Controls.Add(Me.Label8)
        Me.Frame2.Controls.Add(Me.ImgOpt2)
        Me.Frame2.Controls.Add(Me.ImgUnOpt2)
        Me.Frame2.Controls.Add(Me.ImgOpt1)
        Me.Frame2.Controls.Add(Me.ImgUnOpt1)
        Me.Frame2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(12, 12)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(767, 112)
        Me.Frame2.TabIndex = 5
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Bulk Sales Deletion"
        '
        'Text1
        '
        Me.Text1.AcceptsReturn = True
        Me.Text1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.Enabled = False
        Me.Text1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text1.ForeColor = System.Drawing.Color.Black
        Me.Text1.Location = New System.Drawing.Point(489, 82)
        Me.Text1.MaxLength = 0
        Me.Text1.Name = "Text1"
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.Size = New System.Drawing.Size(89, 23)
        Me.Text1.TabIndex = 310
        '
        'Text6
        '
        Me.Text6.AcceptsReturn = True
        Me.Text6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text6.Enabled = False
        Me.Text6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text6.ForeColor = System.Drawing.Color.Black
        Me.Text6.Location = New System.Drawing.Point(489, 53)
        Me.Text6.MaxLength = 0
        Me.Text6.Name = "Text6"
        Me.Text6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text6.Size = New System.Drawing.Size(89, 23)
        Me.Text6.TabIndex = 308
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(372, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(111, 17)
        Me.Label3.TabIndex = 309
        Me.Label3.Text = "From Invoice# :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(386, 85)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(97, 17)
        Me.Label4.TabIndex = 311
        Me.Label4.Text = "To Invoice# :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button2
        '
        Me.Button2.BackgroundImage = Global.PM.My.Resources.Resources.Button5
        Me.Button2.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Location = New System.Drawing.Point(684, 42)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(71, 60)
        Me.Button2.TabIndex = 300
        Me.Button2.Text = "Delete"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(301, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(277, 17)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Delete all sales within the following range:"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(40, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(209, 17)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Delete absolutely all sales thusfar"
        '
        'ImgOpt2
        '
        Me.ImgOpt2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgOpt2.Image = CType(resources.GetObject("ImgOpt2.Image"), System.Drawing.Image)
        Me.ImgOpt2.Location = New System.Drawing.Point(269, 16)
        Me.ImgOpt2.Name = "ImgOpt2"
        Me.ImgOpt2.Size = New System.Drawing.Size(29, 29)
        Me.ImgOpt2.TabIndex = 19
        Me.ImgOpt2.TabStop = False
        Me.ImgOpt2.Visible = False
        '
        'ImgUnOpt2
        '
        Me.ImgUnOpt2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgUnOpt2.Image = CType(resources.GetObject("ImgUnOpt2.Image"), System.Drawing.Image)
        Me.ImgUnOpt2.Location = New System.Drawing.Point(269, 16)
        Me.ImgUnOpt2.Name = "ImgUnOpt2"
        Me.ImgUnOpt2.Size = New System.Drawing.Size(29, 29)
        Me.ImgUnOpt2.TabIndex = 20
        Me.ImgUnOpt2.TabStop = False
        '
        'ImgOpt1
        '
        Me.ImgOpt1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgOpt1.Image = CType(resources.GetObject("ImgOpt1.Image"), System.Drawing.Image)
        Me.ImgOpt1.Location = New System.Drawing.Point(8, 16)
        Me.ImgOpt1.Name = "ImgOpt1"
        Me.ImgOpt1.Size = New System.Drawing.Size(29, 29)
        Me.ImgOpt1.TabIndex = 3
        Me.ImgOpt1.TabStop = False
        '
        'ImgUnOpt1
        '
        Me.ImgUnOpt1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgUnOpt1.Image = CType(resources.GetObject("ImgUnOpt1.Image"), System.Drawing.Image)
        Me.ImgUnOpt1.Location = New System.Drawing.Point(8, 16)
        Me.ImgUnOpt1.Name = "ImgUnOpt1"
        Me.ImgUnOpt1.Size = New System.Drawing.Size(29, 29)
        Me.ImgUnOpt1.TabIndex = 18
        Me.ImgUnOpt1.TabStop = False
        Me.ImgUnOpt1.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.GroupBox3.Controls.Add(Me.Button1)
        Me.GroupBox3.Controls.Add(Me.Combo1)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.ImgOpt3)
        Me.GroupBox3.Controls.Add(Me.ImgOpt4)
        Me.GroupBox3.Controls.Add(Me.ImgUnOpt3)
        Me.GroupBox3.Controls.Add(Me.ImgUnOpt4)
        Me.GroupBox3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox3.Location = New System.Drawing.Point(12, 130)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox3.Size = New System.Drawing.Size(767, 89)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Bulk Inventory Deletion"
        '
        'Button1
        '
        Me.Button1.BackgroundImage = Global.PM.My.Resources.Resources.Button5
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(684, 21)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(71, 60)
        Me.Button1.TabIndex = 179
        Me.Button1.Text = "Delete"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Combo1
        '
        Me.Combo1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Combo1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo1.Enabled = False
        Me.Combo1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo1.ForeColor = System.Drawing.Color.Black
        Me.Combo1.Location = New System.Drawing.Point(351, 57)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo1.Size = New System.Drawing.Size(213, 24)
        Me.Combo1.Sorted = True
        Me.Combo1.TabIndex = 28
        Me.Combo1.Text = "Select a class"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(240, 61)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(105, 20)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "Product Class"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(301, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(277, 17)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Delete all Inventory within the following Class:"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(40, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(209, 17)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Delete absolutely all Inventory"
        '
        'ImgOpt3
        '
        Me.ImgOpt3.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgOpt3.Image = CType(resources.GetObject("ImgOpt3.Image"), System.Drawing.Image)
        Me.ImgOpt3.Location = New System.Drawing.Point(8, 16)
        Me.ImgOpt3.Name = "ImgOpt3"
        Me.ImgOpt3.Size = New System.Drawing.Size(29, 29)
        Me.ImgOpt3.TabIndex = 3
        Me.ImgOpt3.TabStop = False
        '
        'ImgOpt4
        '
        Me.ImgOpt4.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgOpt4.Image = CType(resources.GetObject("ImgOpt4.Image"), System.Drawing.Image)
        Me.ImgOpt4.Location = New System.Drawing.Point(269, 16)
        Me.ImgOpt4.Name = "ImgOpt4"
        Me.ImgOpt4.Size = New System.Drawing.Size(29, 29)
        Me.ImgOpt4.TabIndex = 19
        Me.ImgOpt4.TabStop = False
        Me.ImgOpt4.Visible = False
        '
        'ImgUnOpt3
        '
        Me.ImgUnOpt3.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgUnOpt3.Image = CType(resources.GetObject("ImgUnOpt3.Image"), System.Drawing.Image)
        Me.ImgUnOpt3.Location = New System.Drawing.Point(8, 16)
        Me.ImgUnOpt3.Name = "ImgUnOpt3"
        Me.ImgUnOpt3.Size = New System.Drawing.Size(29, 29)
        Me.ImgUnOpt3.TabIndex = 18
        Me.ImgUnOpt3.TabStop = False
        Me.ImgUnOpt3.Visible = False
        '
        'ImgUnOpt4
        '
        Me.ImgUnOpt4.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgUnOpt4.Image = CType(resources.GetObject("ImgUnOpt4.Image"), System.Drawing.Image)
        Me.ImgUnOpt4.Location = New System.Drawing.Point(269, 16)
        Me.ImgUnOpt4.Name = "ImgUnOpt4"
        Me.ImgUnOpt4.Size = New System.Drawing.Size(29, 29)
        Me.ImgUnOpt4.TabIndex = 20
        Me.ImgUnOpt4.TabStop = False
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.GroupBox6.Controls.Add(Me.Button18)
        Me.GroupBox6.Controls.Add(Me.Text3)
        Me.GroupBox6.Controls.Add(Me.Text2)
        Me.GroupBox6.Controls.Add(Me.Label5)
        Me.GroupBox6.Controls.Add(Me.Label2)
        Me.GroupBox6.Controls.Add(Me.Label15)
        Me.GroupBox6.Controls.Add(Me.Label16)
        Me.GroupBox6.Controls.Add(Me.ImgOpt5)
        Me.GroupBox6.Controls.Add(Me.ImgOpt6)
        Me.GroupBox6.Controls.Add(Me.ImgUnOpt5)
        Me.GroupBox6.Controls.Add(Me.ImgUnOpt6)
        Me.GroupBox6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox6.Location = New System.Drawing.Point(12, 225)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox6.Size = New System.Drawing.Size(767, 113)
        Me.GroupBox6.TabIndex = 7
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Bulk Customer Deletion"
        '
        'Button18
        '
        Me.Button18.BackgroundImage = Global.PM.My.Resources.Resources.Button5
        Me.Button18.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button18.FlatAppearance.BorderSize = 0
        Me.Button18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button18.ForeColor = System.Drawing.Color.White
        Me.Button18.Location = New System.Drawing.Point(684, 44)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(71, 60)
        Me.Button18.TabIndex = 308
        Me.Button18.Text = "Delete"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Text3
        '
        Me.Text3.AcceptsReturn = True
        Me.Text3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text3.Enabled = False
        Me.Text3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text3.ForeColor = System.Drawing.Color.Black
        Me.Text3.Location = New System.Drawing.Point(489, 84)
        Me.Text3.MaxLength = 0
        Me.Text3.Name = "Text3"
        Me.Text3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text3.Size = New System.Drawing.Size(89, 23)
        Me.Text3.TabIndex = 306
        '
        'Text2
        '
        Me.Text2.AcceptsReturn = True
        Me.Text2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text2.Enabled = False
        Me.Text2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text2.ForeColor = System.Drawing.Color.Black
        Me.Text2.Location = New System.Drawing.Point(489, 55)
        Me.Text2.MaxLength = 0
        Me.Text2.Name = "Text2"
        Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text2.Size = New System.Drawing.Size(89, 23)
        Me.Text2.TabIndex = 304
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(351, 58)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(132, 17)
        Me.Label5.TabIndex = 305
        Me.Label5.Text = "From CustomerID :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(375, 87)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(108, 17)
        Me.Label2.TabIndex = 307
        Me.Label2.Text = "To CustomerID :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(301, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(277, 17)
        Me.Label15.TabIndex = 17
        Me.Label15.Text = "Delete all Customers within the following range:"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(40, 24)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(209, 17)
        Me.Label16.TabIndex = 16
        Me.Label16.Text = "Delete absolutely all Customers"
        '
        'ImgOpt5
        '
        Me.ImgOpt5.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgOpt5.Image = CType(resources.GetObject("ImgOpt5.Image"), System.Drawing.Image)
        Me.ImgOpt5.Location = New System.Drawing.Point(8, 16)
        Me.ImgOpt5.Name = "ImgOpt5"
        Me.ImgOpt5.Size = New System.Drawing.Size(29, 29)
        Me.ImgOpt5.TabIndex = 3
        Me.ImgOpt5.TabStop = False
        '
        'ImgOpt6
        '
        Me.ImgOpt6.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgOpt6.Image = CType(resources.GetObject("ImgOpt6.Image"), System.Drawing.Image)
        Me.ImgOpt6.Location = New System.Drawing.Point(269, 16)
        Me.ImgOpt6.Name = "ImgOpt6"
        Me.ImgOpt6.Size = New System.Drawing.Size(29, 29)
        Me.ImgOpt6.TabIndex = 19
        Me.ImgOpt6.TabStop = False
        Me.ImgOpt6.Visible = False
        '
        'ImgUnOpt5
        '
        Me.ImgUnOpt5.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgUnOpt5.Image = CType(resources.GetObject("ImgUnOpt5.Image"), System.Drawing.Image)
        Me.ImgUnOpt5.Location = New System.Drawing.Point(8, 16)
        Me.ImgUnOpt5.Name = "ImgUnOpt5"
        Me.ImgUnOpt5.Size = New System.Drawing.Size(29, 29)
        Me.ImgUnOpt5.TabIndex = 18
        Me.ImgUnOpt5.TabStop = False
        Me.ImgUnOpt5.Visible = False
        '
        'ImgUnOpt6
        '
        Me.ImgUnOpt6.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgUnOpt6.Image = CType(resources.GetObject("ImgUnOpt6.Image"), System.Drawing.Image)
        Me.ImgUnOpt6.Location = New System.Drawing.Point(269, 16)
        Me.ImgUnOpt6.Name = "ImgUnOpt6"
        Me.ImgUnOpt6.Size = New System.Drawing.Size(29, 29)
        Me.ImgUnOpt6.TabIndex = 20
        Me.ImgUnOpt6.TabStop = False
        '
        'Button17
        '
        Me.Button17.BackgroundImage = Global.PM.My.Resources.Resources.Button5
        Me.Button17.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button17.FlatAppearance.BorderSize = 0
        Me.Button17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button17.ForeColor = System.Drawing.Color.White
        Me.Button17.Location = New System.Drawing.Point(797, 269)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(71, 60)
        Me.Button17.TabIndex = 177
        Me.Button17.Text = "Main Menu"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'BulkDeletion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(880, 345)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button17)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Frame2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(1, 1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BulkDeletion"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        CType(Me.ImgOpt2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnOpt2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgOpt1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnOpt1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.ImgOpt3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgOpt4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnOpt3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnOpt4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.ImgOpt5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgOpt6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnOpt5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnOpt6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents ImgOpt1 As System.Windows.Forms.PictureBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents ImgUnOpt1 As System.Windows.Forms.PictureBox
    Public WithEvents ImgOpt2 As System.Windows.Forms.PictureBox
    Public WithEvents ImgUnOpt2 As System.Windows.Forms.PictureBox
    Public WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Public WithEvents ImgOpt3 As System.Windows.Forms.PictureBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents ImgUnOpt3 As System.Windows.Forms.PictureBox
    Public WithEvents ImgOpt4 As System.Windows.Forms.PictureBox
    Public WithEvents ImgUnOpt4 As System.Windows.Forms.PictureBox
    Public WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Public WithEvents ImgOpt5 As System.Windows.Forms.PictureBox
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents ImgUnOpt5 As System.Windows.Forms.PictureBox
    Public WithEvents ImgOpt6 As System.Windows.Forms.PictureBox
    Public WithEvents ImgUnOpt6 As System.Windows.Forms.PictureBox
    Public WithEvents Text3 As System.Windows.Forms.TextBox
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Combo1 As System.Windows.Forms.ComboBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents Text6 As System.Windows.Forms.TextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label

End Class
