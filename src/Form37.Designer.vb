<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class Form37
	Inherits System.Windows.Forms.Form

	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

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
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
		Me.Button17 = New System.Windows.Forms.Button()
		Me.PictureBox33 = New System.Windows.Forms.PictureBox()
		Me.PictureBox32 = New System.Windows.Forms.PictureBox()
		Me.PictureBox31 = New System.Windows.Forms.PictureBox()
		Me.PictureBox34 = New System.Windows.Forms.PictureBox()
		Me.Button18 = New System.Windows.Forms.Button()
		Me.PictureBox37 = New System.Windows.Forms.PictureBox()
		Me.PictureBox36 = New System.Windows.Forms.PictureBox()
		Me.PictureBox35 = New System.Windows.Forms.PictureBox()
		Me.PictureBox38 = New System.Windows.Forms.PictureBox()
		Me.Button19 = New System.Windows.Forms.Button()
		Me.PictureBox41 = New System.Windows.Forms.PictureBox()
		Me.PictureBox40 = New System.Windows.Forms.PictureBox()
		Me.PictureBox39 = New System.Windows.Forms.PictureBox()
		Me.PictureBox42 = New System.Windows.Forms.PictureBox()
		Me.Button20 = New System.Windows.Forms.Button()
		Me.PictureBox45 = New System.Windows.Forms.PictureBox()
		Me.PictureBox44 = New System.Windows.Forms.PictureBox()
		Me.PictureBox43 = New System.Windows.Forms.PictureBox()
		Me.PictureBox46 = New System.Windows.Forms.PictureBox()
		Me.Button21 = New System.Windows.Forms.Button()
		Me.PictureBox49 = New System.Windows.Forms.PictureBox()
		Me.PictureBox48 = New System.Windows.Forms.PictureBox()
		Me.PictureBox47 = New System.Windows.Forms.PictureBox()
		Me.PictureBox50 = New System.Windows.Forms.PictureBox()
		Me.Button22 = New System.Windows.Forms.Button()
		Me.PictureBox53 = New System.Windows.Forms.PictureBox()
		Me.PictureBox52 = New System.Windows.Forms.PictureBox()
		Me.PictureBox51 = New System.Windows.Forms.PictureBox()
		Me.PictureBox54 = New System.Windows.Forms.PictureBox()
		Me.Button23 = New System.Windows.Forms.Button()
		Me.PictureBox57 = New System.Windows.Forms.PictureBox()
		Me.PictureBox56 = New System.Windows.Forms.PictureBox()
		Me.PictureBox55 = New System.Windows.Forms.PictureBox()
		Me.PictureBox58 = New System.Windows.Forms.PictureBox()
		Me.Button24 = New System.Windows.Forms.Button()
		Me.PictureBox61 = New System.Windows.Forms.PictureBox()
		Me.PictureBox60 = New System.Windows.Forms.PictureBox()
		Me.PictureBox59 = New System.Windows.Forms.PictureBox()
		Me.PictureBox62 = New System.Windows.Forms.PictureBox()
		Me.LblCom1 = New System.Windows.Forms.Label()
		Me.PictureBox4 = New System.Windows.Forms.PictureBox()
		Me.PictureBox5 = New System.Windows.Forms.PictureBox()
		Me.PictureBox6 = New System.Windows.Forms.PictureBox()
		Me.PictureBox3 = New System.Windows.Forms.PictureBox()
		Me.LblCom2 = New System.Windows.Forms.Label()
		Me.PictureBox9 = New System.Windows.Forms.PictureBox()
		Me.PictureBox8 = New System.Windows.Forms.PictureBox()
		Me.PictureBox7 = New System.Windows.Forms.PictureBox()
		Me.PictureBox10 = New System.Windows.Forms.PictureBox()
		Me.LblCom3 = New System.Windows.Forms.Label()
		Me.PictureBox13 = New System.Windows.Forms.PictureBox()
		Me.PictureBox12 = New System.Windows.Forms.PictureBox()
		Me.PictureBox11 = New System.Windows.Forms.PictureBox()
		Me.PictureBox14 = New System.Windows.Forms.PictureBox()
		Me.LblCom4 = New System.Windows.Forms.Label()
		Me.PictureBox17 = New System.Windows.Forms.PictureBox()
		Me.PictureBox16 = New System.Windows.Forms.PictureBox()
		Me.PictureBox15 = New System.Windows.Forms.PictureBox()
		Me.PictureBox18 = New System.Windows.Forms.PictureBox()
		Me.LblCom5 = New System.Windows.Forms.Label()
		Me.PictureBox21 = New System.Windows.Forms.PictureBox()
		Me.PictureBox20 = New System.Windows.Forms.PictureBox()
		Me.PictureBox19 = New System.Windows.Forms.PictureBox()
		Me.PictureBox22 = New System.Windows.Forms.PictureBox()
		Me.LblCom6 = New System.Windows.Forms.Label()
		Me.PictureBox25 = New System.Windows.Forms.PictureBox()
		Me.PictureBox24 = New System.Windows.Forms.PictureBox()
		Me.PictureBox23 = New System.Windows.Forms.PictureBox()
		Me.PictureBox26 = New System.Windows.Forms.PictureBox()
		Me.LblCom7 = New System.Windows.Forms.Label()
		Me.PictureBox29 = New System.Windows.Forms.PictureBox()
		Me.PictureBox28 = New System.Windows.Forms.PictureBox()
		Me.PictureBox27 = New System.Windows.Forms.PictureBox()
		Me.PictureBox30 = New System.Windows.Forms.PictureBox()
		CType(Me.PictureBox33, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox32, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox31, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox34, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox37, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox36, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox35, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox38, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox41, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox40, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox39, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox42, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox45, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox44, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox43, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox46, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox49, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox48, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox47, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox50, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox53, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox52, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox51, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox54, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox57, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox56, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox55, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox58, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox61, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox60, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox59, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox62, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox25, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox24, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox26, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox29, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox28, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox27, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox30, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Button17
		'
		Me.Button17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button17.Location = New System.Drawing.Point(12, 12)
		Me.Button17.Name = "Button17"
		Me.Button17.Size = New System.Drawing.Size(150, 40)
		Me.Button17.TabIndex = 0
		Me.Button17.Text = "none"
		Me.Button17.UseVisualStyleBackColor = True
		'
		'PictureBox33
		'
		Me.PictureBox33.BackColor = System.Drawing.Color.LightGreen
		Me.PictureBox33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox33.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox33.Location = New System.Drawing.Point(170, 20)
		Me.PictureBox33.Name = "PictureBox33"
		Me.PictureBox33.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox33.TabIndex = 1
		Me.PictureBox33.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox33, "Move this sub-menu up")
		'
		'PictureBox32
		'
		Me.PictureBox32.BackColor = System.Drawing.Color.Khaki
		Me.PictureBox32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox32.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox32.Location = New System.Drawing.Point(200, 20)
		Me.PictureBox32.Name = "PictureBox32"
		Me.PictureBox32.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox32.TabIndex = 2
		Me.PictureBox32.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox32, "Move this sub-menu down")
		'
		'PictureBox31
		'
		Me.PictureBox31.BackColor = System.Drawing.Color.LightSkyBlue
		Me.PictureBox31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox31.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox31.Location = New System.Drawing.Point(230, 20)
		Me.PictureBox31.Name = "PictureBox31"
		Me.PictureBox31.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox31.TabIndex = 3
		Me.PictureBox31.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox31, "Rename this sub-menu")
		'
		'PictureBox34
		'
		Me.PictureBox34.BackColor = System.Drawing.Color.LightCoral
		Me.PictureBox34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox34.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox34.Location = New System.Drawing.Point(260, 20)
		Me.PictureBox34.Name = "PictureBox34"
		Me.PictureBox34.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox34.TabIndex = 4
		Me.PictureBox34.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox34, "Delete this sub-menu")
		'
		'Button18
		'
		Me.Button18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button18.Location = New System.Drawing.Point(12, 60)
		Me.Button18.Name = "Button18"
		Me.Button18.Size = New System.Drawing.Size(150, 40)
		Me.Button18.TabIndex = 5
		Me.Button18.Text = "none"
		Me.Button18.UseVisualStyleBackColor = True
		'
		'PictureBox37
		'
		Me.PictureBox37.BackColor = System.Drawing.Color.LightGreen
		Me.PictureBox37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox37.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox37.Location = New System.Drawing.Point(170, 68)
		Me.PictureBox37.Name = "PictureBox37"
		Me.PictureBox37.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox37.TabIndex = 6
		Me.PictureBox37.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox37, "Move this sub-menu up")
		'
		'PictureBox36
		'
		Me.PictureBox36.BackColor = System.Drawing.Color.Khaki
		Me.PictureBox36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox36.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox36.Location = New System.Drawing.Point(200, 68)
		Me.PictureBox36.Name = "PictureBox36"
		Me.PictureBox36.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox36.TabIndex = 7
		Me.PictureBox36.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox36, "Move this sub-menu down")
		'
		'PictureBox35
		'
		Me.PictureBox35.BackColor = System.Drawing.Color.LightSkyBlue
		Me.PictureBox35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox35.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox35.Location = New System.Drawing.Point(230, 68)
		Me.PictureBox35.Name = "PictureBox35"
		Me.PictureBox35.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox35.TabIndex = 8
		Me.PictureBox35.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox35, "Rename this sub-menu")
		'
		'PictureBox38
		'
		Me.PictureBox38.BackColor = System.Drawing.Color.LightCoral
		Me.PictureBox38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox38.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox38.Location = New System.Drawing.Point(260, 68)
		Me.PictureBox38.Name = "PictureBox38"
		Me.PictureBox38.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox38.TabIndex = 9
		Me.PictureBox38.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox38, "Delete this sub-menu")
		'
		'Button19
		'
		Me.Button19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button19.Location = New System.Drawing.Point(12, 108)
		Me.Button19.Name = "Button19"
		Me.Button19.Size = New System.Drawing.Size(150, 40)
		Me.Button19.TabIndex = 10
		Me.Button19.Text = "none"
		Me.Button19.UseVisualStyleBackColor = True
		'
		'PictureBox41
		'
		Me.PictureBox41.BackColor = System.Drawing.Color.LightGreen
		Me.PictureBox41.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox41.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox41.Location = New System.Drawing.Point(170, 116)
		Me.PictureBox41.Name = "PictureBox41"
		Me.PictureBox41.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox41.TabIndex = 11
		Me.PictureBox41.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox41, "Move this sub-menu up")
		'
		'PictureBox40
		'
		Me.PictureBox40.BackColor = System.Drawing.Color.Khaki
		Me.PictureBox40.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox40.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox40.Location = New System.Drawing.Point(200, 116)
		Me.PictureBox40.Name = "PictureBox40"
		Me.PictureBox40.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox40.TabIndex = 12
		Me.PictureBox40.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox40, "Move this sub-menu down")
		'
		'PictureBox39
		'
		Me.PictureBox39.BackColor = System.Drawing.Color.LightSkyBlue
		Me.PictureBox39.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox39.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox39.Location = New System.Drawing.Point(230, 116)
		Me.PictureBox39.Name = "PictureBox39"
		Me.PictureBox39.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox39.TabIndex = 13
		Me.PictureBox39.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox39, "Rename this sub-menu")
		'
		'PictureBox42
		'
		Me.PictureBox42.BackColor = System.Drawing.Color.LightCoral
		Me.PictureBox42.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox42.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox42.Location = New System.Drawing.Point(260, 116)
		Me.PictureBox42.Name = "PictureBox42"
		Me.PictureBox42.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox42.TabIndex = 14
		Me.PictureBox42.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox42, "Delete this sub-menu")
		'
		'Button20
		'
		Me.Button20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button20.Location = New System.Drawing.Point(12, 156)
		Me.Button20.Name = "Button20"
		Me.Button20.Size = New System.Drawing.Size(150, 40)
		Me.Button20.TabIndex = 15
		Me.Button20.Text = "none"
		Me.Button20.UseVisualStyleBackColor = True
		'
		'PictureBox45
		'
		Me.PictureBox45.BackColor = System.Drawing.Color.LightGreen
		Me.PictureBox45.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox45.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox45.Location = New System.Drawing.Point(170, 164)
		Me.PictureBox45.Name = "PictureBox45"
		Me.PictureBox45.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox45.TabIndex = 16
		Me.PictureBox45.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox45, "Move this sub-menu up")
		'
		'PictureBox44
		'
		Me.PictureBox44.BackColor = System.Drawing.Color.Khaki
		Me.PictureBox44.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox44.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox44.Location = New System.Drawing.Point(200, 164)
		Me.PictureBox44.Name = "PictureBox44"
		Me.PictureBox44.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox44.TabIndex = 17
		Me.PictureBox44.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox44, "Move this sub-menu down")
		'
		'PictureBox43
		'
		Me.PictureBox43.BackColor = System.Drawing.Color.LightSkyBlue
		Me.PictureBox43.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox43.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox43.Location = New System.Drawing.Point(230, 164)
		Me.PictureBox43.Name = "PictureBox43"
		Me.PictureBox43.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox43.TabIndex = 18
		Me.PictureBox43.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox43, "Rename this sub-menu")
		'
		'PictureBox46
		'
		Me.PictureBox46.BackColor = System.Drawing.Color.LightCoral
		Me.PictureBox46.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox46.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox46.Location = New System.Drawing.Point(260, 164)
		Me.PictureBox46.Name = "PictureBox46"
		Me.PictureBox46.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox46.TabIndex = 19
		Me.PictureBox46.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox46, "Delete this sub-menu")
		'
		'Button21
		'
		Me.Button21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button21.Location = New System.Drawing.Point(12, 204)
		Me.Button21.Name = "Button21"
		Me.Button21.Size = New System.Drawing.Size(150, 40)
		Me.Button21.TabIndex = 20
		Me.Button21.Text = "none"
		Me.Button21.UseVisualStyleBackColor = True
		'
		'PictureBox49
		'
		Me.PictureBox49.BackColor = System.Drawing.Color.LightGreen
		Me.PictureBox49.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox49.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox49.Location = New System.Drawing.Point(170, 212)
		Me.PictureBox49.Name = "PictureBox49"
		Me.PictureBox49.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox49.TabIndex = 21
		Me.PictureBox49.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox49, "Move this sub-menu up")
		'
		'PictureBox48
		'
		Me.PictureBox48.BackColor = System.Drawing.Color.Khaki
		Me.PictureBox48.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox48.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox48.Location = New System.Drawing.Point(200, 212)
		Me.PictureBox48.Name = "PictureBox48"
		Me.PictureBox48.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox48.TabIndex = 22
		Me.PictureBox48.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox48, "Move this sub-menu down")
		'
		'PictureBox47
		'
		Me.PictureBox47.BackColor = System.Drawing.Color.LightSkyBlue
		Me.PictureBox47.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox47.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox47.Location = New System.Drawing.Point(230, 212)
		Me.PictureBox47.Name = "PictureBox47"
		Me.PictureBox47.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox47.TabIndex = 23
		Me.PictureBox47.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox47, "Rename this sub-menu")
		'
		'PictureBox50
		'
		Me.PictureBox50.BackColor = System.Drawing.Color.LightCoral
		Me.PictureBox50.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox50.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox50.Location = New System.Drawing.Point(260, 212)
		Me.PictureBox50.Name = "PictureBox50"
		Me.PictureBox50.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox50.TabIndex = 24
		Me.PictureBox50.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox50, "Delete this sub-menu")
		'
		'Button22
		'
		Me.Button22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button22.Location = New System.Drawing.Point(12, 252)
		Me.Button22.Name = "Button22"
		Me.Button22.Size = New System.Drawing.Size(150, 40)
		Me.Button22.TabIndex = 25
		Me.Button22.Text = "none"
		Me.Button22.UseVisualStyleBackColor = True
		'
		'PictureBox53
		'
		Me.PictureBox53.BackColor = System.Drawing.Color.LightGreen
		Me.PictureBox53.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox53.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox53.Location = New System.Drawing.Point(170, 260)
		Me.PictureBox53.Name = "PictureBox53"
		Me.PictureBox53.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox53.TabIndex = 26
		Me.PictureBox53.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox53, "Move this sub-menu up")
		'
		'PictureBox52
		'
		Me.PictureBox52.BackColor = System.Drawing.Color.Khaki
		Me.PictureBox52.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox52.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox52.Location = New System.Drawing.Point(200, 260)
		Me.PictureBox52.Name = "PictureBox52"
		Me.PictureBox52.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox52.TabIndex = 27
		Me.PictureBox52.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox52, "Move this sub-menu down")
		'
		'PictureBox51
		'
		Me.PictureBox51.BackColor = System.Drawing.Color.LightSkyBlue
		Me.PictureBox51.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox51.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox51.Location = New System.Drawing.Point(230, 260)
		Me.PictureBox51.Name = "PictureBox51"
		Me.PictureBox51.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox51.TabIndex = 28
		Me.PictureBox51.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox51, "Rename this sub-menu")
		'
		'PictureBox54
		'
		Me.PictureBox54.BackColor = System.Drawing.Color.LightCoral
		Me.PictureBox54.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox54.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox54.Location = New System.Drawing.Point(260, 260)
		Me.PictureBox54.Name = "PictureBox54"
		Me.PictureBox54.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox54.TabIndex = 29
		Me.PictureBox54.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox54, "Delete this sub-menu")
		'
		'Button23
		'
		Me.Button23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button23.Location = New System.Drawing.Point(12, 300)
		Me.Button23.Name = "Button23"
		Me.Button23.Size = New System.Drawing.Size(150, 40)
		Me.Button23.TabIndex = 30
		Me.Button23.Text = "none"
		Me.Button23.UseVisualStyleBackColor = True
		'
		'PictureBox57
		'
		Me.PictureBox57.BackColor = System.Drawing.Color.LightGreen
		Me.PictureBox57.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox57.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox57.Location = New System.Drawing.Point(170, 308)
		Me.PictureBox57.Name = "PictureBox57"
		Me.PictureBox57.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox57.TabIndex = 31
		Me.PictureBox57.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox57, "Move this sub-menu up")
		'
		'PictureBox56
		'
		Me.PictureBox56.BackColor = System.Drawing.Color.Khaki
		Me.PictureBox56.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox56.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox56.Location = New System.Drawing.Point(200, 308)
		Me.PictureBox56.Name = "PictureBox56"
		Me.PictureBox56.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox56.TabIndex = 32
		Me.PictureBox56.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox56, "Move this sub-menu down")
		'
		'PictureBox55
		'
		Me.PictureBox55.BackColor = System.Drawing.Color.LightSkyBlue
		Me.PictureBox55.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox55.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox55.Location = New System.Drawing.Point(230, 308)
		Me.PictureBox55.Name = "PictureBox55"
		Me.PictureBox55.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox55.TabIndex = 33
		Me.PictureBox55.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox55, "Rename this sub-menu")
		'
		'PictureBox58
		'
		Me.PictureBox58.BackColor = System.Drawing.Color.LightCoral
		Me.PictureBox58.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox58.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox58.Location = New System.Drawing.Point(260, 308)
		Me.PictureBox58.Name = "PictureBox58"
		Me.PictureBox58.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox58.TabIndex = 34
		Me.PictureBox58.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox58, "Delete this sub-menu")
		'
		'Button24
		'
		Me.Button24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button24.Location = New System.Drawing.Point(12, 348)
		Me.Button24.Name = "Button24"
		Me.Button24.Size = New System.Drawing.Size(150, 40)
		Me.Button24.TabIndex = 35
		Me.Button24.Text = "none"
		Me.Button24.UseVisualStyleBackColor = True
		'
		'PictureBox61
		'
		Me.PictureBox61.BackColor = System.Drawing.Color.LightGreen
		Me.PictureBox61.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox61.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox61.Location = New System.Drawing.Point(170, 356)
		Me.PictureBox61.Name = "PictureBox61"
		Me.PictureBox61.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox61.TabIndex = 36
		Me.PictureBox61.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox61, "Move this sub-menu up")
		'
		'PictureBox60
		'
		Me.PictureBox60.BackColor = System.Drawing.Color.Khaki
		Me.PictureBox60.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox60.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox60.Location = New System.Drawing.Point(200, 356)
		Me.PictureBox60.Name = "PictureBox60"
		Me.PictureBox60.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox60.TabIndex = 37
		Me.PictureBox60.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox60, "Move this sub-menu down")
		'
		'PictureBox59
		'
		Me.PictureBox59.BackColor = System.Drawing.Color.LightSkyBlue
		Me.PictureBox59.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox59.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox59.Location = New System.Drawing.Point(230, 356)
		Me.PictureBox59.Name = "PictureBox59"
		Me.PictureBox59.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox59.TabIndex = 38
		Me.PictureBox59.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox59, "Rename this sub-menu")
		'
		'PictureBox62
		'
		Me.PictureBox62.BackColor = System.Drawing.Color.LightCoral
		Me.PictureBox62.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox62.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox62.Location = New System.Drawing.Point(260, 356)
		Me.PictureBox62.Name = "PictureBox62"
		Me.PictureBox62.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox62.TabIndex = 39
		Me.PictureBox62.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox62, "Delete this sub-menu")
		'
		'LblCom1
		'
		Me.LblCom1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblCom1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.LblCom1.BackColor = System.Drawing.Color.White
		Me.LblCom1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.LblCom1.Location = New System.Drawing.Point(300, 12)
		Me.LblCom1.Name = "LblCom1"
		Me.LblCom1.Size = New System.Drawing.Size(150, 40)
		Me.LblCom1.TabIndex = 40
		Me.LblCom1.Text = ""
		'
		'PictureBox4
		'
		Me.PictureBox4.BackColor = System.Drawing.Color.LightGreen
		Me.PictureBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox4.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox4.Location = New System.Drawing.Point(458, 20)
		Me.PictureBox4.Name = "PictureBox4"
		Me.PictureBox4.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox4.TabIndex = 41
		Me.PictureBox4.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox4, "Move this button up")
		'
		'PictureBox5
		'
		Me.PictureBox5.BackColor = System.Drawing.Color.Khaki
		Me.PictureBox5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox5.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox5.Location = New System.Drawing.Point(488, 20)
		Me.PictureBox5.Name = "PictureBox5"
		Me.PictureBox5.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox5.TabIndex = 42
		Me.PictureBox5.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox5, "Move this button down")
		'
		'PictureBox6
		'
		Me.PictureBox6.BackColor = System.Drawing.Color.LightSkyBlue
		Me.PictureBox6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox6.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox6.Location = New System.Drawing.Point(518, 20)
		Me.PictureBox6.Name = "PictureBox6"
		Me.PictureBox6.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox6.TabIndex = 43
		Me.PictureBox6.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox6, "Rename this button (and change its picture)")
		'
		'PictureBox3
		'
		Me.PictureBox3.BackColor = System.Drawing.Color.LightCoral
		Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox3.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox3.Location = New System.Drawing.Point(548, 20)
		Me.PictureBox3.Name = "PictureBox3"
		Me.PictureBox3.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox3.TabIndex = 44
		Me.PictureBox3.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox3, "Delete this button")
		'
		'LblCom2
		'
		Me.LblCom2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblCom2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.LblCom2.BackColor = System.Drawing.Color.White
		Me.LblCom2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.LblCom2.Location = New System.Drawing.Point(300, 60)
		Me.LblCom2.Name = "LblCom2"
		Me.LblCom2.Size = New System.Drawing.Size(150, 40)
		Me.LblCom2.TabIndex = 45
		Me.LblCom2.Text = ""
		'
		'PictureBox9
		'
		Me.PictureBox9.BackColor = System.Drawing.Color.LightGreen
		Me.PictureBox9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox9.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox9.Location = New System.Drawing.Point(458, 68)
		Me.PictureBox9.Name = "PictureBox9"
		Me.PictureBox9.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox9.TabIndex = 46
		Me.PictureBox9.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox9, "Move this button up")
		'
		'PictureBox8
		'
		Me.PictureBox8.BackColor = System.Drawing.Color.Khaki
		Me.PictureBox8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox8.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox8.Location = New System.Drawing.Point(488, 68)
		Me.PictureBox8.Name = "PictureBox8"
		Me.PictureBox8.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox8.TabIndex = 47
		Me.PictureBox8.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox8, "Move this button down")
		'
		'PictureBox7
		'
		Me.PictureBox7.BackColor = System.Drawing.Color.LightSkyBlue
		Me.PictureBox7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox7.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox7.Location = New System.Drawing.Point(518, 68)
		Me.PictureBox7.Name = "PictureBox7"
		Me.PictureBox7.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox7.TabIndex = 48
		Me.PictureBox7.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox7, "Rename this button (and change its picture)")
		'
		'PictureBox10
		'
		Me.PictureBox10.BackColor = System.Drawing.Color.LightCoral
		Me.PictureBox10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox10.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox10.Location = New System.Drawing.Point(548, 68)
		Me.PictureBox10.Name = "PictureBox10"
		Me.PictureBox10.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox10.TabIndex = 49
		Me.PictureBox10.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox10, "Delete this button")
		'
		'LblCom3
		'
		Me.LblCom3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblCom3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.LblCom3.BackColor = System.Drawing.Color.White
		Me.LblCom3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.LblCom3.Location = New System.Drawing.Point(300, 108)
		Me.LblCom3.Name = "LblCom3"
		Me.LblCom3.Size = New System.Drawing.Size(150, 40)
		Me.LblCom3.TabIndex = 50
		Me.LblCom3.Text = ""
		'
		'PictureBox13
		'
		Me.PictureBox13.BackColor = System.Drawing.Color.LightGreen
		Me.PictureBox13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox13.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox13.Location = New System.Drawing.Point(458, 116)
		Me.PictureBox13.Name = "PictureBox13"
		Me.PictureBox13.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox13.TabIndex = 51
		Me.PictureBox13.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox13, "Move this button up")
		'
		'PictureBox12
		'
		Me.PictureBox12.BackColor = System.Drawing.Color.Khaki
		Me.PictureBox12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox12.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox12.Location = New System.Drawing.Point(488, 116)
		Me.PictureBox12.Name = "PictureBox12"
		Me.PictureBox12.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox12.TabIndex = 52
		Me.PictureBox12.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox12, "Move this button down")
		'
		'PictureBox11
		'
		Me.PictureBox11.BackColor = System.Drawing.Color.LightSkyBlue
		Me.PictureBox11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox11.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox11.Location = New System.Drawing.Point(518, 116)
		Me.PictureBox11.Name = "PictureBox11"
		Me.PictureBox11.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox11.TabIndex = 53
		Me.PictureBox11.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox11, "Rename this button (and change its picture)")
		'
		'PictureBox14
		'
		Me.PictureBox14.BackColor = System.Drawing.Color.LightCoral
		Me.PictureBox14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox14.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox14.Location = New System.Drawing.Point(548, 116)
		Me.PictureBox14.Name = "PictureBox14"
		Me.PictureBox14.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox14.TabIndex = 54
		Me.PictureBox14.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox14, "Delete this button")
		'
		'LblCom4
		'
		Me.LblCom4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblCom4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.LblCom4.BackColor = System.Drawing.Color.White
		Me.LblCom4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.LblCom4.Location = New System.Drawing.Point(300, 156)
		Me.LblCom4.Name = "LblCom4"
		Me.LblCom4.Size = New System.Drawing.Size(150, 40)
		Me.LblCom4.TabIndex = 55
		Me.LblCom4.Text = ""
		'
		'PictureBox17
		'
		Me.PictureBox17.BackColor = System.Drawing.Color.LightGreen
		Me.PictureBox17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox17.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox17.Location = New System.Drawing.Point(458, 164)
		Me.PictureBox17.Name = "PictureBox17"
		Me.PictureBox17.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox17.TabIndex = 56
		Me.PictureBox17.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox17, "Move this button up")
		'
		'PictureBox16
		'
		Me.PictureBox16.BackColor = System.Drawing.Color.Khaki
		Me.PictureBox16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox16.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox16.Location = New System.Drawing.Point(488, 164)
		Me.PictureBox16.Name = "PictureBox16"
		Me.PictureBox16.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox16.TabIndex = 57
		Me.PictureBox16.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox16, "Move this button down")
		'
		'PictureBox15
		'
		Me.PictureBox15.BackColor = System.Drawing.Color.LightSkyBlue
		Me.PictureBox15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox15.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox15.Location = New System.Drawing.Point(518, 164)
		Me.PictureBox15.Name = "PictureBox15"
		Me.PictureBox15.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox15.TabIndex = 58
		Me.PictureBox15.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox15, "Rename this button (and change its picture)")
		'
		'PictureBox18
		'
		Me.PictureBox18.BackColor = System.Drawing.Color.LightCoral
		Me.PictureBox18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox18.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox18.Location = New System.Drawing.Point(548, 164)
		Me.PictureBox18.Name = "PictureBox18"
		Me.PictureBox18.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox18.TabIndex = 59
		Me.PictureBox18.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox18, "Delete this button")
		'
		'LblCom5
		'
		Me.LblCom5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblCom5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.LblCom5.BackColor = System.Drawing.Color.White
		Me.LblCom5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.LblCom5.Location = New System.Drawing.Point(300, 204)
		Me.LblCom5.Name = "LblCom5"
		Me.LblCom5.Size = New System.Drawing.Size(150, 40)
		Me.LblCom5.TabIndex = 60
		Me.LblCom5.Text = ""
		'
		'PictureBox21
		'
		Me.PictureBox21.BackColor = System.Drawing.Color.LightGreen
		Me.PictureBox21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox21.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox21.Location = New System.Drawing.Point(458, 212)
		Me.PictureBox21.Name = "PictureBox21"
		Me.PictureBox21.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox21.TabIndex = 61
		Me.PictureBox21.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox21, "Move this button up")
		'
		'PictureBox20
		'
		Me.PictureBox20.BackColor = System.Drawing.Color.Khaki
		Me.PictureBox20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox20.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox20.Location = New System.Drawing.Point(488, 212)
		Me.PictureBox20.Name = "PictureBox20"
		Me.PictureBox20.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox20.TabIndex = 62
		Me.PictureBox20.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox20, "Move this button down")
		'
		'PictureBox19
		'
		Me.PictureBox19.BackColor = System.Drawing.Color.LightSkyBlue
		Me.PictureBox19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox19.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox19.Location = New System.Drawing.Point(518, 212)
		Me.PictureBox19.Name = "PictureBox19"
		Me.PictureBox19.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox19.TabIndex = 63
		Me.PictureBox19.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox19, "Rename this button (and change its picture)")
		'
		'PictureBox22
		'
		Me.PictureBox22.BackColor = System.Drawing.Color.LightCoral
		Me.PictureBox22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox22.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox22.Location = New System.Drawing.Point(548, 212)
		Me.PictureBox22.Name = "PictureBox22"
		Me.PictureBox22.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox22.TabIndex = 64
		Me.PictureBox22.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox22, "Delete this button")
		'
		'LblCom6
		'
		Me.LblCom6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblCom6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.LblCom6.BackColor = System.Drawing.Color.White
		Me.LblCom6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.LblCom6.Location = New System.Drawing.Point(300, 252)
		Me.LblCom6.Name = "LblCom6"
		Me.LblCom6.Size = New System.Drawing.Size(150, 40)
		Me.LblCom6.TabIndex = 65
		Me.LblCom6.Text = ""
		'
		'PictureBox25
		'
		Me.PictureBox25.BackColor = System.Drawing.Color.LightGreen
		Me.PictureBox25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox25.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox25.Location = New System.Drawing.Point(458, 260)
		Me.PictureBox25.Name = "PictureBox25"
		Me.PictureBox25.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox25.TabIndex = 66
		Me.PictureBox25.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox25, "Move this button up")
		'
		'PictureBox24
		'
		Me.PictureBox24.BackColor = System.Drawing.Color.Khaki
		Me.PictureBox24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox24.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox24.Location = New System.Drawing.Point(488, 260)
		Me.PictureBox24.Name = "PictureBox24"
		Me.PictureBox24.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox24.TabIndex = 67
		Me.PictureBox24.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox24, "Move this button down")
		'
		'PictureBox23
		'
		Me.PictureBox23.BackColor = System.Drawing.Color.LightSkyBlue
		Me.PictureBox23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox23.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox23.Location = New System.Drawing.Point(518, 260)
		Me.PictureBox23.Name = "PictureBox23"
		Me.PictureBox23.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox23.TabIndex = 68
		Me.PictureBox23.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox23, "Rename this button (and change its picture)")
		'
		'PictureBox26
		'
		Me.PictureBox26.BackColor = System.Drawing.Color.LightCoral
		Me.PictureBox26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox26.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox26.Location = New System.Drawing.Point(548, 260)
		Me.PictureBox26.Name = "PictureBox26"
		Me.PictureBox26.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox26.TabIndex = 69
		Me.PictureBox26.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox26, "Delete this button")
		'
		'LblCom7
		'
		Me.LblCom7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblCom7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.LblCom7.BackColor = System.Drawing.Color.White
		Me.LblCom7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.LblCom7.Location = New System.Drawing.Point(300, 300)
		Me.LblCom7.Name = "LblCom7"
		Me.LblCom7.Size = New System.Drawing.Size(150, 40)
		Me.LblCom7.TabIndex = 70
		Me.LblCom7.Text = ""
		'
		'PictureBox29
		'
		Me.PictureBox29.BackColor = System.Drawing.Color.LightGreen
		Me.PictureBox29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox29.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox29.Location = New System.Drawing.Point(458, 308)
		Me.PictureBox29.Name = "PictureBox29"
		Me.PictureBox29.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox29.TabIndex = 71
		Me.PictureBox29.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox29, "Move this button up")
		'
		'PictureBox28
		'
		Me.PictureBox28.BackColor = System.Drawing.Color.Khaki
		Me.PictureBox28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox28.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox28.Location = New System.Drawing.Point(488, 308)
		Me.PictureBox28.Name = "PictureBox28"
		Me.PictureBox28.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox28.TabIndex = 72
		Me.PictureBox28.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox28, "Move this button down")
		'
		'PictureBox27
		'
		Me.PictureBox27.BackColor = System.Drawing.Color.LightSkyBlue
		Me.PictureBox27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox27.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox27.Location = New System.Drawing.Point(518, 308)
		Me.PictureBox27.Name = "PictureBox27"
		Me.PictureBox27.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox27.TabIndex = 73
		Me.PictureBox27.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox27, "Rename this button (and change its picture)")
		'
		'PictureBox30
		'
		Me.PictureBox30.BackColor = System.Drawing.Color.LightCoral
		Me.PictureBox30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox30.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox30.Location = New System.Drawing.Point(548, 308)
		Me.PictureBox30.Name = "PictureBox30"
		Me.PictureBox30.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox30.TabIndex = 74
		Me.PictureBox30.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox30, "Delete this button")
		'
		'OpenFileDialog1
		'
		Me.OpenFileDialog1.FileName = ""
		'
		'Form37
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(590, 428)
		Me.Controls.Add(Me.PictureBox30)
		Me.Controls.Add(Me.PictureBox27)
		Me.Controls.Add(Me.PictureBox28)
		Me.Controls.Add(Me.PictureBox29)
		Me.Controls.Add(Me.LblCom7)
		Me.Controls.Add(Me.PictureBox26)
		Me.Controls.Add(Me.PictureBox23)
		Me.Controls.Add(Me.PictureBox24)
		Me.Controls.Add(Me.PictureBox25)
		Me.Controls.Add(Me.LblCom6)
		Me.Controls.Add(Me.PictureBox22)
		Me.Controls.Add(Me.PictureBox19)
		Me.Controls.Add(Me.PictureBox20)
		Me.Controls.Add(Me.PictureBox21)
		Me.Controls.Add(Me.LblCom5)
		Me.Controls.Add(Me.PictureBox18)
		Me.Controls.Add(Me.PictureBox15)
		Me.Controls.Add(Me.PictureBox16)
		Me.Controls.Add(Me.PictureBox17)
		Me.Controls.Add(Me.LblCom4)
		Me.Controls.Add(Me.PictureBox14)
		Me.Controls.Add(Me.PictureBox11)
		Me.Controls.Add(Me.PictureBox12)
		Me.Controls.Add(Me.PictureBox13)
		Me.Controls.Add(Me.LblCom3)
		Me.Controls.Add(Me.PictureBox10)
		Me.Controls.Add(Me.PictureBox7)
		Me.Controls.Add(Me.PictureBox8)
		Me.Controls.Add(Me.PictureBox9)
		Me.Controls.Add(Me.LblCom2)
		Me.Controls.Add(Me.PictureBox3)
		Me.Controls.Add(Me.PictureBox6)
		Me.Controls.Add(Me.PictureBox5)
		Me.Controls.Add(Me.PictureBox4)
		Me.Controls.Add(Me.LblCom1)
		Me.Controls.Add(Me.PictureBox62)
		Me.Controls.Add(Me.PictureBox59)
		Me.Controls.Add(Me.PictureBox60)
		Me.Controls.Add(Me.PictureBox61)
		Me.Controls.Add(Me.Button24)
		Me.Controls.Add(Me.PictureBox58)
		Me.Controls.Add(Me.PictureBox55)
		Me.Controls.Add(Me.PictureBox56)
		Me.Controls.Add(Me.PictureBox57)
		Me.Controls.Add(Me.Button23)
		Me.Controls.Add(Me.PictureBox54)
		Me.Controls.Add(Me.PictureBox51)
		Me.Controls.Add(Me.PictureBox52)
		Me.Controls.Add(Me.PictureBox53)
		Me.Controls.Add(Me.Button22)
		Me.Controls.Add(Me.PictureBox50)
		Me.Controls.Add(Me.PictureBox47)
		Me.Controls.Add(Me.PictureBox48)
		Me.Controls.Add(Me.PictureBox49)
		Me.Controls.Add(Me.Button21)
		Me.Controls.Add(Me.PictureBox46)
		Me.Controls.Add(Me.PictureBox43)
		Me.Controls.Add(Me.PictureBox44)
		Me.Controls.Add(Me.PictureBox45)
		Me.Controls.Add(Me.Button20)
		Me.Controls.Add(Me.PictureBox42)
		Me.Controls.Add(Me.PictureBox39)
		Me.Controls.Add(Me.PictureBox40)
		Me.Controls.Add(Me.PictureBox41)
		Me.Controls.Add(Me.Button19)
		Me.Controls.Add(Me.PictureBox38)
		Me.Controls.Add(Me.PictureBox35)
		Me.Controls.Add(Me.PictureBox36)
		Me.Controls.Add(Me.PictureBox37)
		Me.Controls.Add(Me.Button18)
		Me.Controls.Add(Me.PictureBox34)
		Me.Controls.Add(Me.PictureBox31)
		Me.Controls.Add(Me.PictureBox32)
		Me.Controls.Add(Me.PictureBox33)
		Me.Controls.Add(Me.Button17)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "Form37"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Quick Menu Editor - sub-menus left, buttons of the chosen sub-menu right; green: up, yellow: down, blue: rename, red: delete"
		CType(Me.PictureBox33, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox32, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox31, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox34, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox37, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox36, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox35, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox38, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox41, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox40, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox39, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox42, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox45, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox44, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox43, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox46, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox49, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox48, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox47, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox50, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox53, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox52, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox51, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox54, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox57, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox56, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox55, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox58, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox61, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox60, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox59, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox62, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox25, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox24, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox26, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox29, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox28, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox27, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox30, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Public ToolTip1 As System.Windows.Forms.ToolTip
End Class
