<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MercuryPay2
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' A shown dialog that disposes itself only closes here (closing, unlike hiding, enables
        ' again the forms its dialog disabled), lets the next MercuryPay2 be a new one, and is disposed
        ' once its dialog has ended (see XCHARGE.Dispose).
        If disposing AndAlso Modal AndAlso IsHandleCreated Then
            Close()
            My.MyProject.Forms.m_MercuryPay2 = Nothing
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.LabelKey = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.LabelAmount = New System.Windows.Forms.Label()
        Me.TextAmount = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtRefNum = New System.Windows.Forms.TextBox()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.grpDataUS = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Tex2 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Text3 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Text4 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Text5 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Text6 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Text7 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Text8 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.grpDataUS.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "TerminalID"
        '
        'Combo1
        '
        Me.Combo1.Location = New System.Drawing.Point(105, 12)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.FormattingEnabled = True
        Me.Combo1.Size = New System.Drawing.Size(170, 21)
        Me.Combo1.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(12, 42)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(90, 17)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "TerminalSerial#"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(105, 39)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(170, 20)
        Me.TextBox2.TabIndex = 3
        '
        'LabelKey
        '
        Me.LabelKey.Location = New System.Drawing.Point(12, 69)
        Me.LabelKey.Name = "LabelKey"
        Me.LabelKey.Size = New System.Drawing.Size(90, 17)
        Me.LabelKey.TabIndex = 4
        Me.LabelKey.Text = "ApiKey"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(105, 66)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(170, 20)
        Me.TextBox4.TabIndex = 5
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(12, 96)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(90, 17)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "ApiPassword"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(105, 93)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox3.Size = New System.Drawing.Size(170, 20)
        Me.TextBox3.TabIndex = 7
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(285, 10)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(155, 23)
        Me.Button10.TabIndex = 8
        Me.Button10.Text = "Add New Terminal"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(285, 37)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(155, 23)
        Me.Button5.TabIndex = 9
        Me.Button5.Text = "Save Terminal"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(285, 64)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(155, 23)
        Me.Button11.TabIndex = 10
        Me.Button11.Text = "Remove Terminal"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(285, 91)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(155, 23)
        Me.Button12.TabIndex = 11
        Me.Button12.Text = "Clear Fields"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'LabelAmount
        '
        Me.LabelAmount.Location = New System.Drawing.Point(12, 131)
        Me.LabelAmount.Name = "LabelAmount"
        Me.LabelAmount.Size = New System.Drawing.Size(48, 17)
        Me.LabelAmount.TabIndex = 12
        Me.LabelAmount.Text = "Amount"
        '
        'TextAmount
        '
        Me.TextAmount.Location = New System.Drawing.Point(62, 128)
        Me.TextAmount.Name = "TextAmount"
        Me.TextAmount.ReadOnly = True
        Me.TextAmount.Size = New System.Drawing.Size(60, 20)
        Me.TextAmount.TabIndex = 13
        Me.TextAmount.Text = "0.00"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(130, 131)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 17)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Invoice #"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(185, 128)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(80, 20)
        Me.TextBox1.TabIndex = 15
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(272, 131)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 17)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Employee"
        '
        'Text2
        '
        Me.Text2.Location = New System.Drawing.Point(328, 128)
        Me.Text2.Name = "Text2"
        Me.Text2.ReadOnly = True
        Me.Text2.Size = New System.Drawing.Size(112, 20)
        Me.Text2.TabIndex = 17
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 157)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 17)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Ref #"
        '
        'txtRefNum
        '
        Me.txtRefNum.Location = New System.Drawing.Point(62, 154)
        Me.txtRefNum.Name = "txtRefNum"
        Me.txtRefNum.Size = New System.Drawing.Size(213, 20)
        Me.txtRefNum.TabIndex = 19
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(12, 185)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(68, 50)
        Me.Button17.TabIndex = 20
        Me.Button17.Text = "Credit Sale"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(84, 185)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(68, 50)
        Me.Button13.TabIndex = 21
        Me.Button13.Text = "Pre-Auth"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(156, 185)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(68, 50)
        Me.Button19.TabIndex = 22
        Me.Button19.Text = "Credit Refund"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(228, 185)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(68, 50)
        Me.Button9.TabIndex = 23
        Me.Button9.Text = "Credit Void"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(300, 185)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(68, 50)
        Me.Button2.TabIndex = 24
        Me.Button2.Text = "Tip Adjust"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(372, 185)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(68, 50)
        Me.Button21.TabIndex = 25
        Me.Button21.Text = "Change Processor"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(12, 240)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(68, 50)
        Me.Button8.TabIndex = 26
        Me.Button8.Text = "Gift Card Sale"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(84, 240)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(68, 50)
        Me.Button4.TabIndex = 27
        Me.Button4.Text = "Gift Card Balance"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(156, 240)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(68, 50)
        Me.Button6.TabIndex = 28
        Me.Button6.Text = "Gift Card Add Value"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(228, 240)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(68, 50)
        Me.Button7.TabIndex = 29
        Me.Button7.Text = "Gift Card Refund"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(300, 240)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(68, 50)
        Me.Button1.TabIndex = 30
        Me.Button1.Text = "Gift Card Issue"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.Location = New System.Drawing.Point(372, 240)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(68, 50)
        Me.Button22.TabIndex = 31
        Me.Button22.Text = "Cancel"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'LinkLabel2
        '
        Me.LinkLabel2.Location = New System.Drawing.Point(12, 297)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(250, 17)
        Me.LinkLabel2.TabIndex = 32
        Me.LinkLabel2.Text = "Help: setting up the Mercury terminal"
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(372, 297)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(68, 17)
        Me.PictureBox2.TabIndex = 33
        '
        'grpDataUS
        '
        Me.grpDataUS.Controls.Add(Me.Label17)
        Me.grpDataUS.Controls.Add(Me.Label6)
        Me.grpDataUS.Controls.Add(Me.Text1)
        Me.grpDataUS.Controls.Add(Me.Label12)
        Me.grpDataUS.Controls.Add(Me.Tex2)
        Me.grpDataUS.Controls.Add(Me.Label11)
        Me.grpDataUS.Controls.Add(Me.Text3)
        Me.grpDataUS.Controls.Add(Me.Label10)
        Me.grpDataUS.Controls.Add(Me.Text4)
        Me.grpDataUS.Controls.Add(Me.Label7)
        Me.grpDataUS.Controls.Add(Me.Text5)
        Me.grpDataUS.Controls.Add(Me.Label4)
        Me.grpDataUS.Controls.Add(Me.Text6)
        Me.grpDataUS.Controls.Add(Me.Label9)
        Me.grpDataUS.Controls.Add(Me.Text7)
        Me.grpDataUS.Controls.Add(Me.Label3)
        Me.grpDataUS.Controls.Add(Me.Text8)
        Me.grpDataUS.Controls.Add(Me.Label15)
        Me.grpDataUS.Controls.Add(Me.TextBox5)
        Me.grpDataUS.Controls.Add(Me.Button3)
        Me.grpDataUS.Location = New System.Drawing.Point(460, 8)
        Me.grpDataUS.Name = "grpDataUS"
        Me.grpDataUS.Size = New System.Drawing.Size(330, 300)
        Me.grpDataUS.TabIndex = 34
        Me.grpDataUS.Text = "Add New Terminal"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(10, 18)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(310, 30)
        Me.Label17.TabIndex = 35
        Me.Label17.Text = "Fill in the business data and the TerminalSerial#, then click Pair Terminal."
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(10, 55)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(95, 17)
        Me.Label6.TabIndex = 36
        Me.Label6.Text = "Business Name"
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(110, 52)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(205, 20)
        Me.Text1.TabIndex = 37
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(10, 79)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(95, 17)
        Me.Label12.TabIndex = 38
        Me.Label12.Text = "Contact Name"
        '
        'Tex2
        '
        Me.Tex2.Location = New System.Drawing.Point(110, 76)
        Me.Tex2.Name = "Tex2"
        Me.Tex2.Size = New System.Drawing.Size(205, 20)
        Me.Tex2.TabIndex = 39
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(10, 103)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(95, 17)
        Me.Label11.TabIndex = 40
        Me.Label11.Text = "Address"
        '
        'Text3
        '
        Me.Text3.Location = New System.Drawing.Point(110, 100)
        Me.Text3.Name = "Text3"
        Me.Text3.Size = New System.Drawing.Size(205, 20)
        Me.Text3.TabIndex = 41
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(10, 127)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(95, 17)
        Me.Label10.TabIndex = 42
        Me.Label10.Text = "City"
        '
        'Text4
        '
        Me.Text4.Location = New System.Drawing.Point(110, 124)
        Me.Text4.Name = "Text4"
        Me.Text4.Size = New System.Drawing.Size(205, 20)
        Me.Text4.TabIndex = 43
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(10, 151)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(95, 17)
        Me.Label7.TabIndex = 44
        Me.Label7.Text = "State"
        '
        'Text5
        '
        Me.Text5.Location = New System.Drawing.Point(110, 148)
        Me.Text5.Name = "Text5"
        Me.Text5.Size = New System.Drawing.Size(205, 20)
        Me.Text5.TabIndex = 45
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10, 175)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(95, 17)
        Me.Label4.TabIndex = 46
        Me.Label4.Text = "ZIP Code"
        '
        'Text6
        '
        Me.Text6.Location = New System.Drawing.Point(110, 172)
        Me.Text6.Name = "Text6"
        Me.Text6.Size = New System.Drawing.Size(205, 20)
        Me.Text6.TabIndex = 47
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(10, 199)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(95, 17)
        Me.Label9.TabIndex = 48
        Me.Label9.Text = "Email"
        '
        'Text7
        '
        Me.Text7.Location = New System.Drawing.Point(110, 196)
        Me.Text7.Name = "Text7"
        Me.Text7.Size = New System.Drawing.Size(205, 20)
        Me.Text7.TabIndex = 49
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(10, 223)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 17)
        Me.Label3.TabIndex = 50
        Me.Label3.Text = "Phone #"
        '
        'Text8
        '
        Me.Text8.Location = New System.Drawing.Point(110, 220)
        Me.Text8.Name = "Text8"
        Me.Text8.Size = New System.Drawing.Size(205, 20)
        Me.Text8.TabIndex = 51
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(10, 247)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(95, 17)
        Me.Label15.TabIndex = 52
        Me.Label15.Text = "Reference ID"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(110, 244)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(205, 20)
        Me.TextBox5.TabIndex = 53
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(110, 268)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(120, 25)
        Me.Button3.TabIndex = 54
        Me.Button3.Text = "Pair Terminal"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'MercuryPay2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(802, 320)
        Me.Controls.Add(Me.grpDataUS)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.Button22)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button21)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button19)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.Button17)
        Me.Controls.Add(Me.txtRefNum)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextAmount)
        Me.Controls.Add(Me.LabelAmount)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.LabelKey)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Combo1)
        Me.Controls.Add(Me.Label1)
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "MercuryPay2"
        Me.Text = "Mercury"
        Me.grpDataUS.ResumeLayout(False)
        Me.grpDataUS.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Text6 As System.Windows.Forms.TextBox
    Public WithEvents Text5 As System.Windows.Forms.TextBox
    Public WithEvents Text4 As System.Windows.Forms.TextBox
    Public WithEvents Text3 As System.Windows.Forms.TextBox
    Public WithEvents Tex2 As System.Windows.Forms.TextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents LabelKey As System.Windows.Forms.Label
    Public WithEvents Text8 As System.Windows.Forms.TextBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Text7 As System.Windows.Forms.TextBox
    Public WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Button12 As System.Windows.Forms.Button
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents grpDataUS As System.Windows.Forms.GroupBox
    Public WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents txtRefNum As System.Windows.Forms.TextBox
    Public WithEvents TextAmount As System.Windows.Forms.TextBox
    Public WithEvents Button10 As System.Windows.Forms.Button
    Public WithEvents LabelAmount As System.Windows.Forms.Label
    Public WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Public WithEvents TextBox2 As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Combo1 As System.Windows.Forms.ComboBox
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents TextBox1 As System.Windows.Forms.TextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents TextBox3 As System.Windows.Forms.TextBox
    Public WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Public WithEvents TextBox5 As System.Windows.Forms.TextBox
    Public WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
End Class
