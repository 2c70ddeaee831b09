<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XCHARGE
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Under Mono, disposing a form inside its own ShowDialog posts the quit message that ends
        ' that dialog, and the next dialog opened (the customer, the next card) takes it instead,
        ' leaving this dialog and the sales screen stuck. So a shown dialog only closes here
        ' (closing, unlike hiding, enables again the forms its dialog disabled), lets the next
        ' XCHARGE be a new one, and is disposed once its dialog has ended.
        If disposing AndAlso Modal AndAlso IsHandleCreated Then
            Close()
            My.MyProject.Forms.m_XCHARGE = Nothing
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
        Me.components = New System.ComponentModel.Container()
        Me.LabelSiteID = New System.Windows.Forms.Label()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.LabelKey = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.LabelAmount = New System.Windows.Forms.Label()
        Me.TextAmount = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Text3 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtRefNum = New System.Windows.Forms.TextBox()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.SuspendLayout()
        '
        'LabelSiteID
        '
        Me.LabelSiteID.Location = New System.Drawing.Point(12, 15)
        Me.LabelSiteID.Name = "LabelSiteID"
        Me.LabelSiteID.Size = New System.Drawing.Size(90, 17)
        Me.LabelSiteID.TabIndex = 0
        Me.LabelSiteID.Text = "UserID"
        '
        'Combo1
        '
        Me.Combo1.Location = New System.Drawing.Point(110, 12)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.FormattingEnabled = True
        Me.Combo1.Size = New System.Drawing.Size(300, 21)
        Me.Combo1.TabIndex = 1
        '
        'LabelKey
        '
        Me.LabelKey.Location = New System.Drawing.Point(12, 42)
        Me.LabelKey.Name = "LabelKey"
        Me.LabelKey.Size = New System.Drawing.Size(90, 17)
        Me.LabelKey.TabIndex = 2
        Me.LabelKey.Text = "Password"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(110, 39)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox1.Size = New System.Drawing.Size(300, 20)
        Me.TextBox1.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 69)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 17)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Merchant ID"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(110, 66)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(300, 20)
        Me.TextBox2.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 96)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 17)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "X-Charge Path"
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(110, 93)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(300, 20)
        Me.Text1.TabIndex = 7
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(595, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(113, 23)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "Save Account"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(595, 41)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(113, 23)
        Me.Button3.TabIndex = 9
        Me.Button3.Text = "Remove Account"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(595, 70)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(113, 23)
        Me.Button2.TabIndex = 10
        Me.Button2.Text = "Clear Fields"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'LabelAmount
        '
        Me.LabelAmount.Location = New System.Drawing.Point(12, 133)
        Me.LabelAmount.Name = "LabelAmount"
        Me.LabelAmount.Size = New System.Drawing.Size(60, 17)
        Me.LabelAmount.TabIndex = 11
        Me.LabelAmount.Text = "Amount"
        '
        'TextAmount
        '
        Me.TextAmount.Location = New System.Drawing.Point(75, 130)
        Me.TextAmount.Name = "TextAmount"
        Me.TextAmount.ReadOnly = True
        Me.TextAmount.Size = New System.Drawing.Size(80, 20)
        Me.TextAmount.TabIndex = 12
        Me.TextAmount.Text = "0.00"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(170, 133)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 17)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Invoice #"
        '
        'Text3
        '
        Me.Text3.Location = New System.Drawing.Point(240, 130)
        Me.Text3.Name = "Text3"
        Me.Text3.ReadOnly = True
        Me.Text3.Size = New System.Drawing.Size(100, 20)
        Me.Text3.TabIndex = 14
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(355, 133)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 17)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Employee"
        '
        'Text2
        '
        Me.Text2.Location = New System.Drawing.Point(425, 130)
        Me.Text2.Name = "Text2"
        Me.Text2.ReadOnly = True
        Me.Text2.Size = New System.Drawing.Size(100, 20)
        Me.Text2.TabIndex = 16
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(540, 133)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 17)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Ref #"
        '
        'txtRefNum
        '
        Me.txtRefNum.Location = New System.Drawing.Point(590, 130)
        Me.txtRefNum.Name = "txtRefNum"
        Me.txtRefNum.Size = New System.Drawing.Size(118, 20)
        Me.txtRefNum.TabIndex = 18
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(12, 165)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(80, 60)
        Me.Button17.TabIndex = 19
        Me.Button17.Text = "Credit Sale"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(99, 165)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(80, 60)
        Me.Button18.TabIndex = 20
        Me.Button18.Text = "Debit Sale"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(186, 165)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(80, 60)
        Me.Button19.TabIndex = 21
        Me.Button19.Text = "Credit Refund"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(273, 165)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(80, 60)
        Me.Button20.TabIndex = 22
        Me.Button20.Text = "Debit Refund"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(360, 165)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(80, 60)
        Me.Button10.TabIndex = 23
        Me.Button10.Text = "Pre-Authorization"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(447, 165)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(80, 60)
        Me.Button9.TabIndex = 24
        Me.Button9.Text = "Post-Authorization"
        Me.Button9.UseVisualStyleBackColor = True
        Me.Button9.Visible = False
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(541, 165)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(80, 60)
        Me.Button21.TabIndex = 25
        Me.Button21.Text = "Change Processor"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.Location = New System.Drawing.Point(628, 165)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(80, 60)
        Me.Button22.TabIndex = 26
        Me.Button22.Text = "Cancel"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(12, 235)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(80, 60)
        Me.Button8.TabIndex = 27
        Me.Button8.Text = "Gift Card Sale"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(99, 235)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(80, 60)
        Me.Button4.TabIndex = 28
        Me.Button4.Text = "Gift Card Balance"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(186, 235)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(80, 60)
        Me.Button6.TabIndex = 29
        Me.Button6.Text = "Gift Card Add Value"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(273, 235)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(80, 60)
        Me.Button7.TabIndex = 30
        Me.Button7.Text = "Gift Card Refund"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(360, 235)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(80, 60)
        Me.Button5.TabIndex = 31
        Me.Button5.Text = "Gift Card Void"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'PrintDocument1
        '
        '
        'XCHARGE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(720, 307)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button22)
        Me.Controls.Add(Me.Button21)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button20)
        Me.Controls.Add(Me.Button19)
        Me.Controls.Add(Me.Button18)
        Me.Controls.Add(Me.Button17)
        Me.Controls.Add(Me.txtRefNum)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Text3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextAmount)
        Me.Controls.Add(Me.LabelAmount)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.LabelKey)
        Me.Controls.Add(Me.Combo1)
        Me.Controls.Add(Me.LabelSiteID)
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "XCHARGE"
        Me.Text = "X-Charge"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents LabelAmount As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
End Class
