<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MercuryPay
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' A shown dialog that disposes itself only closes here (closing, unlike hiding, enables
        ' again the forms its dialog disabled), lets the next MercuryPay be a new one, and is disposed
        ' once its dialog has ended (see XCHARGE.Dispose).
        If disposing AndAlso Modal AndAlso IsHandleCreated Then
            Close()
            My.MyProject.Forms.m_MercuryPay = Nothing
            AddHandler HandleDestroyed, AddressOf DisposeAfterDialog
            Return
        End If
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private Sub DisposeAfterDialog(ByVal sender As Object, ByVal e As System.EventArgs)
        RemoveHandler HandleDestroyed, AddressOf DisposeAfterDialog
        Dispose()
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MercuryPay))
        Me.Text2 = New System.Windows.Forms.TextBox
        Me.Text3 = New System.Windows.Forms.TextBox
        Me.TextAmount = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.LabelAmount = New System.Windows.Forms.Label
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button19 = New System.Windows.Forms.Button
        Me.Button20 = New System.Windows.Forms.Button
        Me.Button18 = New System.Windows.Forms.Button
        Me.Button17 = New System.Windows.Forms.Button
        Me.Label23 = New System.Windows.Forms.Label
        Me.ImgChk3 = New System.Windows.Forms.PictureBox
        Me.ImgUnChk3 = New System.Windows.Forms.PictureBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.ImgChk2 = New System.Windows.Forms.PictureBox
        Me.ImgUnChk2 = New System.Windows.Forms.PictureBox
        Me.grpDataUS = New System.Windows.Forms.GroupBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.cmbPadTypes = New System.Windows.Forms.ComboBox
        Me.cmbSecureDevices = New System.Windows.Forms.ComboBox
        Me.nudComPort = New System.Windows.Forms.NumericUpDown
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.nudRepsonseTimeout = New System.Windows.Forms.TextBox
        Me.nudConnectTimeout = New System.Windows.Forms.TextBox
        Me.txtGIFTePayHostList = New System.Windows.Forms.TextBox
        Me.txtNETePayHostList = New System.Windows.Forms.TextBox
        Me.cmbMerchantIDs = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Combo1 = New System.Windows.Forms.ComboBox
        Me.LabelKey = New System.Windows.Forms.Label
        Me.LabelSiteID = New System.Windows.Forms.Label
        Me.Text11 = New System.Windows.Forms.TextBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Button22 = New System.Windows.Forms.Button
        Me.Button21 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.txtRefNum = New System.Windows.Forms.TextBox
        CType(Me.ImgChk3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnChk3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgChk2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnChk2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDataUS.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudComPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Text2
        '
        Me.Text2.AcceptsReturn = True
        Me.Text2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.Location = New System.Drawing.Point(522, 368)
        Me.Text2.MaxLength = 0
        Me.Text2.Name = "Text2"
        Me.Text2.ReadOnly = True
        Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text2.Size = New System.Drawing.Size(81, 21)
        Me.Text2.TabIndex = 2
        '
        'Text3
        '
        Me.Text3.AcceptsReturn = True
        Me.Text3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text3.Location = New System.Drawing.Point(359, 368)
        Me.Text3.MaxLength = 0
        Me.Text3.Name = "Text3"
        Me.Text3.ReadOnly = True
        Me.Text3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text3.Size = New System.Drawing.Size(81, 21)
        Me.Text3.TabIndex = 1
        '
        'TextAmount
        '
        Me.TextAmount.AcceptsReturn = True
        Me.TextAmount.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextAmount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextAmount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextAmount.Location = New System.Drawing.Point(208, 368)
        Me.TextAmount.MaxLength = 0
        Me.TextAmount.Name = "TextAmount"
        Me.TextAmount.ReadOnly = True
        Me.TextAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextAmount.Size = New System.Drawing.Size(73, 21)
        Me.TextAmount.TabIndex = 0
        Me.TextAmount.Text = "0.00"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(446, 369)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(70, 17)
        Me.Label2.TabIndex = 270
        Me.Label2.Text = "Employee"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(287, 369)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(66, 17)
        Me.Label5.TabIndex = 267
        Me.Label5.Text = "Invoice #"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelAmount
        '
        Me.LabelAmount.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.LabelAmount.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAmount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelAmount.Location = New System.Drawing.Point(146, 370)
        Me.LabelAmount.Name = "LabelAmount"
        Me.LabelAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelAmount.Size = New System.Drawing.Size(56, 17)
        Me.LabelAmount.TabIndex = 263
        Me.LabelAmount.Text = "Amount"
        Me.LabelAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button7
        '
        Me.Button7.BackgroundImage = Global.PM.My.Resources.Resources.Button5
        Me.Button7.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.ForeColor = System.Drawing.Color.White
        Me.Button7.Location = New System.Drawing.Point(497, 471)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(71, 60)
        Me.Button7.TabIndex = 284
        Me.Button7.Text = "Gift Card Refund"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.BackgroundImage = Global.PM.My.Resources.Resources.Button5
        Me.Button8.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button8.FlatAppearance.BorderSize = 0
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.ForeColor = System.Drawing.Color.White
        Me.Button8.Location = New System.Drawing.Point(243, 405)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(71, 60)
        Me.Button8.TabIndex = 283
        Me.Button8.Text = "Gift Card Sale"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.White
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.Location = New System.Drawing.Point(243, 471)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(71, 60)
        Me.Button4.TabIndex = 282
        Me.Button4.Text = "Gift Card Balance"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.BackgroundImage = CType(resources.GetObject("Button6.BackgroundImage"), System.Drawing.Image)
        Me.Button6.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ForeColor = System.Drawing.Color.White
        Me.Button6.Location = New System.Drawing.Point(147, 471)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(71, 60)
        Me.Button6.TabIndex = 281
        Me.Button6.Text = "Gift Card Add Value "
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.BackgroundImage = Global.PM.My.Resources.Resources.Button5
        Me.Button19.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button19.FlatAppearance.BorderSize = 0
        Me.Button19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button19.ForeColor = System.Drawing.Color.White
        Me.Button19.Location = New System.Drawing.Point(343, 471)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(71, 60)
        Me.Button19.TabIndex = 278
        Me.Button19.Text = "Credit Refund"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.BackgroundImage = Global.PM.My.Resources.Resources.Button5
        Me.Button20.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button20.FlatAppearance.BorderSize = 0
        Me.Button20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button20.ForeColor = System.Drawing.Color.White
        Me.Button20.Location = New System.Drawing.Point(420, 471)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(71, 60)
        Me.Button20.TabIndex = 277
        Me.Button20.Text = "Debit Refund"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.BackgroundImage = Global.PM.My.Resources.Resources.Button5
        Me.Button18.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button18.FlatAppearance.BorderSize = 0
        Me.Button18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button18.ForeColor = System.Drawing.Color.White
        Me.Button18.Location = New System.Drawing.Point(147, 405)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(71, 60)
        Me.Button18.TabIndex = 276
        Me.Button18.Text = "Debit  Sale"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.BackgroundImage = Global.PM.My.Resources.Resources.Button5
        Me.Button17.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button17.FlatAppearance.BorderSize = 0
        Me.Button17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button17.ForeColor = System.Drawing.Color.White
        Me.Button17.Location = New System.Drawing.Point(56, 405)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(71, 60)
        Me.Button17.TabIndex = 275
        Me.Button17.Text = "Credit Sale"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(350, 324)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(123, 17)
        Me.Label23.TabIndex = 328
        Me.Label23.Text = "Keyed Transaction"
        '
        'ImgChk3
        '
        Me.ImgChk3.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgChk3.Image = CType(resources.GetObject("ImgChk3.Image"), System.Drawing.Image)
        Me.ImgChk3.Location = New System.Drawing.Point(316, 318)
        Me.ImgChk3.Name = "ImgChk3"
        Me.ImgChk3.Size = New System.Drawing.Size(28, 23)
        Me.ImgChk3.TabIndex = 329
        Me.ImgChk3.TabStop = False
        Me.ImgChk3.Visible = False
        '
        'ImgUnChk3
        '
        Me.ImgUnChk3.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgUnChk3.Image = CType(resources.GetObject("ImgUnChk3.Image"), System.Drawing.Image)
        Me.ImgUnChk3.Location = New System.Drawing.Point(316, 318)
        Me.ImgUnChk3.Name = "ImgUnChk3"
        Me.ImgUnChk3.Size = New System.Drawing.Size(28, 23)
        Me.ImgUnChk3.TabIndex = 330
        Me.ImgUnChk3.TabStop = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(192, 324)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(113, 17)
        Me.Label9.TabIndex = 331
        Me.Label9.Text = "Show Dialogs"
        '
        'ImgChk2
        '
        Me.ImgChk2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgChk2.Image = CType(resources.GetObject("ImgChk2.Image"), System.Drawing.Image)
        Me.ImgChk2.Location = New System.Drawing.Point(158, 318)
        Me.ImgChk2.Name = "ImgChk2"
        Me.ImgChk2.Size = New System.Drawing.Size(28, 23)
        Me.ImgChk2.TabIndex = 332
        Me.ImgChk2.TabStop = False
        Me.ImgChk2.Visible = False
        '
        'ImgUnChk2
        '
        Me.ImgUnChk2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgUnChk2.Image = CType(resources.GetObject("ImgUnChk2.Image"), System.Drawing.Image)
        Me.ImgUnChk2.Location = New System.Drawing.Point(158, 318)
        Me.ImgUnChk2.Name = "ImgUnChk2"
        Me.ImgUnChk2.Size = New System.Drawing.Size(28, 23)
        Me.ImgUnChk2.TabIndex = 333
        Me.ImgUnChk2.TabStop = False
        '
        'grpDataUS
        '
        Me.grpDataUS.Controls.Add(Me.Button2)
        Me.grpDataUS.Controls.Add(Me.Button3)
        Me.grpDataUS.Controls.Add(Me.Button5)
        Me.grpDataUS.Controls.Add(Me.PictureBox2)
        Me.grpDataUS.Controls.Add(Me.cmbPadTypes)
        Me.grpDataUS.Controls.Add(Me.cmbSecureDevices)
        Me.grpDataUS.Controls.Add(Me.nudComPort)
        Me.grpDataUS.Controls.Add(Me.Label12)
        Me.grpDataUS.Controls.Add(Me.Label11)
        Me.grpDataUS.Controls.Add(Me.Label10)
        Me.grpDataUS.Controls.Add(Me.Label8)
        Me.grpDataUS.Controls.Add(Me.Label7)
        Me.grpDataUS.Controls.Add(Me.Label4)
        Me.grpDataUS.Controls.Add(Me.Label3)
        Me.grpDataUS.Controls.Add(Me.nudRepsonseTimeout)
        Me.grpDataUS.Controls.Add(Me.nudConnectTimeout)
        Me.grpDataUS.Controls.Add(Me.txtGIFTePayHostList)
        Me.grpDataUS.Controls.Add(Me.txtNETePayHostList)
        Me.grpDataUS.Controls.Add(Me.cmbMerchantIDs)
        Me.grpDataUS.Controls.Add(Me.Label6)
        Me.grpDataUS.Controls.Add(Me.TextBox1)
        Me.grpDataUS.Controls.Add(Me.Combo1)
        Me.grpDataUS.Controls.Add(Me.LabelKey)
        Me.grpDataUS.Controls.Add(Me.LabelSiteID)
        Me.grpDataUS.Controls.Add(Me.Text11)
        Me.grpDataUS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.grpDataUS.Location = New System.Drawing.Point(12, 12)
        Me.grpDataUS.Name = "grpDataUS"
        Me.grpDataUS.Size = New System.Drawing.Size(648, 298)
        Me.grpDataUS.TabIndex = 334
        Me.grpDataUS.TabStop = False
        Me.grpDataUS.Text = "Transaction Data"
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Button2.Location = New System.Drawing.Point(403, 50)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(113, 21)
        Me.Button2.TabIndex = 349
        Me.Button2.Text = "Clear Fields"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.Control
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button3.Location = New System.Drawing.Point(403, 78)
        Me.Button3.Name = "Button3"
        Me.Button3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button3.Size = New System.Drawing.Size(113, 21)
        Me.Button3.TabIndex = 350
        Me.Button3.Text = "Remove Account"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.SystemColors.Control
        Me.Button5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button5.Location = New System.Drawing.Point(403, 20)
        Me.Button5.Name = "Button5"
        Me.Button5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button5.Size = New System.Drawing.Size(113, 21)
        Me.Button5.TabIndex = 348
        Me.Button5.Text = "Save Account"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(403, 105)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(235, 52)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 335
        Me.PictureBox2.TabStop = False
        '
        'cmbPadTypes
        '
        Me.cmbPadTypes.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbPadTypes.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbPadTypes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPadTypes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPadTypes.Items.AddRange(New Object() {"none", "VFI1000", "IPAD100", "UIC795", "VX810", "L5300"})
        Me.cmbPadTypes.Location = New System.Drawing.Point(129, 239)
        Me.cmbPadTypes.Name = "cmbPadTypes"
        Me.cmbPadTypes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbPadTypes.Size = New System.Drawing.Size(265, 21)
        Me.cmbPadTypes.TabIndex = 347
        Me.cmbPadTypes.Text = "NONE"
        '
        'cmbSecureDevices
        '
        Me.cmbSecureDevices.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbSecureDevices.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbSecureDevices.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSecureDevices.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbSecureDevices.Items.AddRange(New Object() {"none", "PDC", "PDC2", "IDTMSRHID", "IDTSECUREMAGHID", "MTMINIMSRHID", "MTSURESWIPEHID", "MTIPADHID", "MTMINIMSR", "MTMINIMSRVCOM", "MTSURESWIPEVCOM", "UIC795", "VX810XPI", "VIVO4500M", "J2650MSRVCOM", "EQUINOXL5300", "FECMSRHID"})
        Me.cmbSecureDevices.Location = New System.Drawing.Point(129, 212)
        Me.cmbSecureDevices.Name = "cmbSecureDevices"
        Me.cmbSecureDevices.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbSecureDevices.Size = New System.Drawing.Size(265, 21)
        Me.cmbSecureDevices.TabIndex = 346
        Me.cmbSecureDevices.Text = "NONE"
        '
        'nudComPort
        '
        Me.nudComPort.BackColor = System.Drawing.Color.Silver
        Me.nudComPort.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.nudComPort.Location = New System.Drawing.Point(129, 266)
        Me.nudComPort.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudComPort.Name = "nudComPort"
        Me.nudComPort.Size = New System.Drawing.Size(61, 21)
        Me.nudComPort.TabIndex = 345
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(58, 105)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(65, 17)
        Me.Label12.TabIndex = 344
        Me.Label12.Text = "NETePay Host"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(17, 159)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(106, 17)
        Me.Label11.TabIndex = 343
        Me.Label11.Text = "Connect Timeout"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(58, 266)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(65, 17)
        Me.Label10.TabIndex = 342
        Me.Label10.Text = "Com Port"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(58, 240)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(65, 17)
        Me.Label8.TabIndex = 341
        Me.Label8.Text = "Pad Type"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(9, 186)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(114, 17)
        Me.Label7.TabIndex = 340
        Me.Label7.Text = "Response Timeout"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(58, 132)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(65, 17)
        Me.Label4.TabIndex = 339
        Me.Label4.Text = "GIFTePay Host"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(35, 213)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(88, 17)
        Me.Label3.TabIndex = 338
        Me.Label3.Text = "Secure Device"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudRepsonseTimeout
        '
        Me.nudRepsonseTimeout.AcceptsReturn = True
        Me.nudRepsonseTimeout.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.nudRepsonseTimeout.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.nudRepsonseTimeout.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudRepsonseTimeout.ForeColor = System.Drawing.SystemColors.WindowText
        Me.nudRepsonseTimeout.Location = New System.Drawing.Point(129, 185)
        Me.nudRepsonseTimeout.MaxLength = 0
        Me.nudRepsonseTimeout.Name = "nudRepsonseTimeout"
        Me.nudRepsonseTimeout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.nudRepsonseTimeout.Size = New System.Drawing.Size(265, 21)
        Me.nudRepsonseTimeout.TabIndex = 337
        Me.nudRepsonseTimeout.Text = "60"
        '
        'nudConnectTimeout
        '
        Me.nudConnectTimeout.AcceptsReturn = True
        Me.nudConnectTimeout.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.nudConnectTimeout.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.nudConnectTimeout.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudConnectTimeout.ForeColor = System.Drawing.SystemColors.WindowText
        Me.nudConnectTimeout.Location = New System.Drawing.Point(129, 158)
        Me.nudConnectTimeout.MaxLength = 0
        Me.nudConnectTimeout.Name = "nudConnectTimeout"
        Me.nudConnectTimeout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.nudConnectTimeout.Size = New System.Drawing.Size(265, 21)
        Me.nudConnectTimeout.TabIndex = 336
        Me.nudConnectTimeout.Text = "10"
        '
        'txtGIFTePayHostList
        '
        Me.txtGIFTePayHostList.AcceptsReturn = True
        Me.txtGIFTePayHostList.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtGIFTePayHostList.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtGIFTePayHostList.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGIFTePayHostList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtGIFTePayHostList.Location = New System.Drawing.Point(129, 131)
        Me.txtGIFTePayHostList.MaxLength = 0
        Me.txtGIFTePayHostList.Name = "txtGIFTePayHostList"
        Me.txtGIFTePayHostList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtGIFTePayHostList.Size = New System.Drawing.Size(265, 21)
        Me.txtGIFTePayHostList.TabIndex = 335
        '
        'txtNETePayHostList
        '
        Me.txtNETePayHostList.AcceptsReturn = True
        Me.txtNETePayHostList.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNETePayHostList.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNETePayHostList.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNETePayHostList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNETePayHostList.Location = New System.Drawing.Point(129, 104)
        Me.txtNETePayHostList.MaxLength = 0
        Me.txtNETePayHostList.Name = "txtNETePayHostList"
        Me.txtNETePayHostList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNETePayHostList.Size = New System.Drawing.Size(265, 21)
        Me.txtNETePayHostList.TabIndex = 334
        '
        'cmbMerchantIDs
        '
        Me.cmbMerchantIDs.AcceptsReturn = True
        Me.cmbMerchantIDs.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbMerchantIDs.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.cmbMerchantIDs.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMerchantIDs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbMerchantIDs.Location = New System.Drawing.Point(129, 77)
        Me.cmbMerchantIDs.MaxLength = 0
        Me.cmbMerchantIDs.Name = "cmbMerchantIDs"
        Me.cmbMerchantIDs.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.cmbMerchantIDs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbMerchantIDs.Size = New System.Drawing.Size(266, 21)
        Me.cmbMerchantIDs.TabIndex = 330
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(38, 78)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(85, 17)
        Me.Label6.TabIndex = 333
        Me.Label6.Text = "Merchant ID"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox1
        '
        Me.TextBox1.AcceptsReturn = True
        Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox1.Location = New System.Drawing.Point(130, 50)
        Me.TextBox1.MaxLength = 0
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox1.Size = New System.Drawing.Size(265, 21)
        Me.TextBox1.TabIndex = 329
        '
        'Combo1
        '
        Me.Combo1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Combo1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo1.Location = New System.Drawing.Point(130, 21)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo1.Size = New System.Drawing.Size(265, 21)
        Me.Combo1.TabIndex = 328
        '
        'LabelKey
        '
        Me.LabelKey.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.LabelKey.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelKey.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelKey.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelKey.Location = New System.Drawing.Point(58, 51)
        Me.LabelKey.Name = "LabelKey"
        Me.LabelKey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelKey.Size = New System.Drawing.Size(65, 17)
        Me.LabelKey.TabIndex = 332
        Me.LabelKey.Text = "Password"
        Me.LabelKey.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelSiteID
        '
        Me.LabelSiteID.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.LabelSiteID.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelSiteID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSiteID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelSiteID.Location = New System.Drawing.Point(58, 22)
        Me.LabelSiteID.Name = "LabelSiteID"
        Me.LabelSiteID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelSiteID.Size = New System.Drawing.Size(65, 17)
        Me.LabelSiteID.TabIndex = 331
        Me.LabelSiteID.Text = "UserID"
        Me.LabelSiteID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Text11
        '
        Me.Text11.AcceptsReturn = True
        Me.Text11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text11.ForeColor = System.Drawing.Color.Black
        Me.Text11.Location = New System.Drawing.Point(403, 163)
        Me.Text11.MaxLength = 250
        Me.Text11.Multiline = True
        Me.Text11.Name = "Text11"
        Me.Text11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text11.Size = New System.Drawing.Size(235, 124)
        Me.Text11.TabIndex = 351
        Me.Text11.WordWrap = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(481, 462)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(28, 23)
        Me.PictureBox1.TabIndex = 332
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'Button22
        '
        Me.Button22.BackgroundImage = CType(resources.GetObject("Button22.BackgroundImage"), System.Drawing.Image)
        Me.Button22.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button22.FlatAppearance.BorderSize = 0
        Me.Button22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button22.ForeColor = System.Drawing.Color.White
        Me.Button22.Location = New System.Drawing.Point(589, 471)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(71, 60)
        Me.Button22.TabIndex = 338
        Me.Button22.Text = "Cancel"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.BackgroundImage = CType(resources.GetObject("Button21.BackgroundImage"), System.Drawing.Image)
        Me.Button21.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button21.FlatAppearance.BorderSize = 0
        Me.Button21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button21.ForeColor = System.Drawing.Color.White
        Me.Button21.Location = New System.Drawing.Point(589, 405)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(71, 60)
        Me.Button21.TabIndex = 337
        Me.Button21.Text = "Change Processor"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackgroundImage = CType(resources.GetObject("Button1.BackgroundImage"), System.Drawing.Image)
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(56, 471)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(71, 60)
        Me.Button1.TabIndex = 339
        Me.Button1.Text = "Gift Card Issue"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.BackgroundImage = Global.PM.My.Resources.Resources.Button5
        Me.Button9.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button9.FlatAppearance.BorderSize = 0
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.ForeColor = System.Drawing.Color.White
        Me.Button9.Location = New System.Drawing.Point(343, 405)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(71, 60)
        Me.Button9.TabIndex = 340
        Me.Button9.Text = "Credit Void"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'txtRefNum
        '
        Me.txtRefNum.Location = New System.Drawing.Point(609, 366)
        Me.txtRefNum.Name = "txtRefNum"
        Me.txtRefNum.Size = New System.Drawing.Size(61, 20)
        Me.txtRefNum.TabIndex = 341
        Me.txtRefNum.Visible = False
        '
        'MercuryPay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(669, 543)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtRefNum)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button22)
        Me.Controls.Add(Me.Button21)
        Me.Controls.Add(Me.grpDataUS)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button19)
        Me.Controls.Add(Me.Button20)
        Me.Controls.Add(Me.Button18)
        Me.Controls.Add(Me.Button17)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me.Text3)
        Me.Controls.Add(Me.TextAmount)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LabelAmount)
        Me.Controls.Add(Me.ImgChk2)
        Me.Controls.Add(Me.ImgChk3)
        Me.Controls.Add(Me.ImgUnChk3)
        Me.Controls.Add(Me.ImgUnChk2)
        Me.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MercuryPay"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.ImgChk3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnChk3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgChk2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnChk2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDataUS.ResumeLayout(False)
        Me.grpDataUS.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudComPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Text3 As System.Windows.Forms.TextBox
    Public WithEvents TextAmount As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents LabelAmount As System.Windows.Forms.Label
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents ImgChk3 As System.Windows.Forms.PictureBox
    Public WithEvents ImgUnChk3 As System.Windows.Forms.PictureBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents ImgChk2 As System.Windows.Forms.PictureBox
    Public WithEvents ImgUnChk2 As System.Windows.Forms.PictureBox
    Friend WithEvents grpDataUS As System.Windows.Forms.GroupBox
    Public WithEvents cmbPadTypes As System.Windows.Forms.ComboBox
    Public WithEvents cmbSecureDevices As System.Windows.Forms.ComboBox
    Private WithEvents nudComPort As System.Windows.Forms.NumericUpDown
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents nudRepsonseTimeout As System.Windows.Forms.TextBox
    Public WithEvents nudConnectTimeout As System.Windows.Forms.TextBox
    Public WithEvents txtGIFTePayHostList As System.Windows.Forms.TextBox
    Public WithEvents txtNETePayHostList As System.Windows.Forms.TextBox
    Public WithEvents cmbMerchantIDs As System.Windows.Forms.TextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents TextBox1 As System.Windows.Forms.TextBox
    Public WithEvents Combo1 As System.Windows.Forms.ComboBox
    Public WithEvents LabelKey As System.Windows.Forms.Label
    Public WithEvents LabelSiteID As System.Windows.Forms.Label
    Public WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Public WithEvents Button3 As System.Windows.Forms.Button
    Public WithEvents Button5 As System.Windows.Forms.Button
    Public WithEvents Text11 As System.Windows.Forms.TextBox
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents txtRefNum As System.Windows.Forms.TextBox
End Class
