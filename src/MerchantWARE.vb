Imports System.Web
Imports System.Web.Services

Imports System.Net
Imports System.Security.Policy


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MerchantWARE
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every control field below is Nothing until InitializeComponent runs, so nothing may use them
    ''' before this call.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' A shown dialog that disposes itself only closes here (closing, unlike hiding, enables
        ' again the forms its dialog disabled), lets the next MerchantWARE be a new one, and is disposed
        ' once its dialog has ended (see XCHARGE.Dispose).
        If disposing AndAlso Modal AndAlso IsHandleCreated Then
            Close()
            My.MyProject.Forms.m_MerchantWARE = Nothing
            ' The handler is attached after Close, so the deferred disposal waits until the window
            ' handle is actually torn down rather than happening while the dialog is still
            ' running.
            AddHandler HandleDestroyed, AddressOf DisposeAfterDialog
            ' Returning skips component and base disposal on this call; that work is left for the
            ' Dispose call that DisposeAfterDialog makes once HandleDestroyed fires.
            Return
        End If
        ' Try/Finally makes sure the base form is still disposed even if disposing the components
        ' throws.
        Try
            ' The disposing flag is False when this is reached from the finalizer, and then
            ' managed components must not be touched. components stays Nothing when the designer
            ' added no component that needs a container.
            If disposing AndAlso components IsNot Nothing Then
                ' Disposing the container also disposes the seven timers that InitializeComponent
                ' created with Me.components, which stops them. The form's other controls are
                ' disposed through its Controls collection by the base call.
                components.Dispose()
            End If
        Finally
            ' This runs on both the disposing and the finalizer paths, so the base form always
            ' gets to release its window handle and child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the dialog's handle is destroyed and turns the deferred request from Dispose into
    ''' an actual disposal.
    ''' </summary>
    Private Sub DisposeAfterDialog(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Unhooking first means this handler can run at most once, even if the handle is destroyed
        ' again later.
        RemoveHandler HandleDestroyed, AddressOf DisposeAfterDialog
        ' This second Dispose call goes through the Modal check again, and reaches the component
        ' cleanup only once that check no longer holds.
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
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.LabelSiteID = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.LabelKey = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Text6 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Command18 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.LabelAmount = New System.Windows.Forms.Label()
        Me.TextAmount = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Text3 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtRefNum = New System.Windows.Forms.TextBox()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.lblResult = New System.Windows.Forms.Label()
        Me.lblRefID = New System.Windows.Forms.Label()
        Me.lblAuthCode = New System.Windows.Forms.Label()
        Me.lblLast4Digits = New System.Windows.Forms.Label()
        Me.lblResultURL = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.wb = New System.Windows.Forms.WebBrowser()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer6 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer7 = New System.Windows.Forms.Timer(Me.components)
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Frame1.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Combo1)
        Me.Frame1.Controls.Add(Me.LabelSiteID)
        Me.Frame1.Controls.Add(Me.TextBox1)
        Me.Frame1.Controls.Add(Me.PictureBox4)
        Me.Frame1.Controls.Add(Me.PictureBox6)
        Me.Frame1.Controls.Add(Me.LabelKey)
        Me.Frame1.Controls.Add(Me.TextBox2)
        Me.Frame1.Controls.Add(Me.PictureBox3)
        Me.Frame1.Controls.Add(Me.PictureBox2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Text6)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.TextBox3)
        Me.Frame1.Controls.Add(Me.Button1)
        Me.Frame1.Controls.Add(Me.Command18)
        Me.Frame1.Controls.Add(Me.Button2)
        Me.Frame1.Controls.Add(Me.CheckBox1)
        Me.Frame1.Controls.Add(Me.CheckBox2)
        Me.Frame1.Location = New System.Drawing.Point(12, 4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(380, 140)
        Me.Frame1.TabIndex = 0
        Me.Frame1.Text = "Account"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 17)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Account Name"
        '
        'Combo1
        '
        Me.Combo1.Location = New System.Drawing.Point(95, 16)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.FormattingEnabled = True
        Me.Combo1.Size = New System.Drawing.Size(165, 21)
        Me.Combo1.TabIndex = 2
        '
        'LabelSiteID
        '
        Me.LabelSiteID.Location = New System.Drawing.Point(8, 43)
        Me.LabelSiteID.Name = "LabelSiteID"
        Me.LabelSiteID.Size = New System.Drawing.Size(85, 17)
        Me.LabelSiteID.TabIndex = 3
        Me.LabelSiteID.Text = "SiteID"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(95, 40)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox1.Size = New System.Drawing.Size(165, 20)
        Me.TextBox1.TabIndex = 4
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(264, 40)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox4.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox4.TabIndex = 5
        '
        'PictureBox6
        '
        Me.PictureBox6.Location = New System.Drawing.Point(264, 40)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox6.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox6.TabIndex = 6
        Me.PictureBox6.Visible = False
        '
        'LabelKey
        '
        Me.LabelKey.Location = New System.Drawing.Point(8, 67)
        Me.LabelKey.Name = "LabelKey"
        Me.LabelKey.Size = New System.Drawing.Size(85, 17)
        Me.LabelKey.TabIndex = 7
        Me.LabelKey.Text = "Key"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(95, 64)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox2.Size = New System.Drawing.Size(165, 20)
        Me.TextBox2.TabIndex = 8
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(264, 64)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox3.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox3.TabIndex = 9
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(264, 64)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox2.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox2.TabIndex = 10
        Me.PictureBox2.Visible = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 91)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 17)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Genius IP Address"
        '
        'Text6
        '
        Me.Text6.Location = New System.Drawing.Point(95, 88)
        Me.Text6.Name = "Text6"
        Me.Text6.Size = New System.Drawing.Size(165, 20)
        Me.Text6.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 115)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 17)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Terminal ID"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(95, 112)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(165, 20)
        Me.TextBox3.TabIndex = 14
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(290, 14)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(84, 23)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = "Save Account"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Command18
        '
        Me.Command18.Location = New System.Drawing.Point(290, 40)
        Me.Command18.Name = "Command18"
        Me.Command18.Size = New System.Drawing.Size(84, 23)
        Me.Command18.TabIndex = 16
        Me.Command18.Text = "Remove Account"
        Me.Command18.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(290, 66)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(84, 23)
        Me.Button2.TabIndex = 17
        Me.Button2.Text = "Clear Fields"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(264, 92)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(110, 20)
        Me.CheckBox1.TabIndex = 18
        Me.CheckBox1.Text = "Force Duplicates"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(264, 114)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(110, 20)
        Me.CheckBox2.TabIndex = 19
        Me.CheckBox2.Text = "Genius Device"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 148)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(250, 17)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "CayGen.exe is missing from the program folder!"
        Me.Label3.Visible = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Location = New System.Drawing.Point(265, 148)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(110, 17)
        Me.LinkLabel1.TabIndex = 21
        Me.LinkLabel1.Text = "Download it now"
        Me.LinkLabel1.Visible = False
        '
        'LabelAmount
        '
        Me.LabelAmount.Location = New System.Drawing.Point(398, 10)
        Me.LabelAmount.Name = "LabelAmount"
        Me.LabelAmount.Size = New System.Drawing.Size(50, 17)
        Me.LabelAmount.TabIndex = 22
        Me.LabelAmount.Text = "Amount"
        '
        'TextAmount
        '
        Me.TextAmount.Location = New System.Drawing.Point(450, 7)
        Me.TextAmount.Name = "TextAmount"
        Me.TextAmount.ReadOnly = True
        Me.TextAmount.Size = New System.Drawing.Size(70, 20)
        Me.TextAmount.TabIndex = 23
        Me.TextAmount.Text = "0.00"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(528, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 17)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Invoice #"
        '
        'Text3
        '
        Me.Text3.Location = New System.Drawing.Point(585, 7)
        Me.Text3.Name = "Text3"
        Me.Text3.ReadOnly = True
        Me.Text3.Size = New System.Drawing.Size(75, 20)
        Me.Text3.TabIndex = 25
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(398, 36)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 17)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "Ref #"
        '
        'txtRefNum
        '
        Me.txtRefNum.Location = New System.Drawing.Point(450, 33)
        Me.txtRefNum.Name = "txtRefNum"
        Me.txtRefNum.Size = New System.Drawing.Size(210, 20)
        Me.txtRefNum.TabIndex = 27
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(398, 56)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(84, 33)
        Me.Button19.TabIndex = 28
        Me.Button19.Text = "Credit Sale"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(486, 56)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(84, 33)
        Me.Button10.TabIndex = 29
        Me.Button10.Text = "Pre-Authorization"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(574, 56)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(84, 33)
        Me.Button9.TabIndex = 30
        Me.Button9.Text = "Post-Authorization"
        Me.Button9.UseVisualStyleBackColor = True
        Me.Button9.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(398, 91)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(84, 33)
        Me.Button3.TabIndex = 31
        Me.Button3.Text = "Refund"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(486, 91)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(84, 33)
        Me.Button5.TabIndex = 32
        Me.Button5.Text = "Void"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(574, 91)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(84, 33)
        Me.Button6.TabIndex = 33
        Me.Button6.Text = "Gift Card Add Value"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(398, 126)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(84, 33)
        Me.Button4.TabIndex = 34
        Me.Button4.Text = "Gift Card Balance"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(486, 126)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(84, 33)
        Me.Button17.TabIndex = 35
        Me.Button17.Text = "Change Processor"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(574, 126)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(84, 33)
        Me.Button18.TabIndex = 36
        Me.Button18.Text = "Cancel"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'lblResult
        '
        Me.lblResult.Location = New System.Drawing.Point(398, 170)
        Me.lblResult.Name = "lblResult"
        Me.lblResult.Size = New System.Drawing.Size(60, 17)
        Me.lblResult.TabIndex = 37
        Me.lblResult.Visible = False
        '
        'lblRefID
        '
        Me.lblRefID.Location = New System.Drawing.Point(458, 170)
        Me.lblRefID.Name = "lblRefID"
        Me.lblRefID.Size = New System.Drawing.Size(60, 17)
        Me.lblRefID.TabIndex = 38
        Me.lblRefID.Visible = False
        '
        'lblAuthCode
        '
        Me.lblAuthCode.Location = New System.Drawing.Point(518, 170)
        Me.lblAuthCode.Name = "lblAuthCode"
        Me.lblAuthCode.Size = New System.Drawing.Size(60, 17)
        Me.lblAuthCode.TabIndex = 39
        Me.lblAuthCode.Visible = False
        '
        'lblLast4Digits
        '
        Me.lblLast4Digits.Location = New System.Drawing.Point(578, 170)
        Me.lblLast4Digits.Name = "lblLast4Digits"
        Me.lblLast4Digits.Size = New System.Drawing.Size(60, 17)
        Me.lblLast4Digits.TabIndex = 40
        Me.lblLast4Digits.Visible = False
        '
        'lblResultURL
        '
        Me.lblResultURL.Location = New System.Drawing.Point(638, 170)
        Me.lblResultURL.Name = "lblResultURL"
        Me.lblResultURL.Size = New System.Drawing.Size(60, 17)
        Me.lblResultURL.TabIndex = 41
        Me.lblResultURL.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(378, 148)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(8, 8)
        Me.PictureBox1.TabIndex = 42
        '
        'PictureBox5
        '
        Me.PictureBox5.Location = New System.Drawing.Point(388, 148)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(8, 8)
        Me.PictureBox5.TabIndex = 43
        '
        'wb
        '
        Me.wb.Location = New System.Drawing.Point(22, 237)
        Me.wb.Name = "wb"
        Me.wb.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wb.Size = New System.Drawing.Size(420, 520)
        Me.wb.TabIndex = 44
        Me.wb.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 2000
        '
        'Timer2
        '
        Me.Timer2.Interval = 2000
        '
        'Timer3
        '
        Me.Timer3.Interval = 2000
        '
        'Timer4
        '
        Me.Timer4.Interval = 2000
        '
        'Timer5
        '
        Me.Timer5.Interval = 2000
        '
        'Timer6
        '
        Me.Timer6.Interval = 2000
        '
        'Timer7
        '
        Me.Timer7.Interval = 500
        '
        'PrintDocument1
        '
        '
        'FolderBrowserDialog1
        '
        '
        'MerchantWARE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(670, 168)
        Me.Controls.Add(Me.wb)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblResultURL)
        Me.Controls.Add(Me.lblLast4Digits)
        Me.Controls.Add(Me.lblAuthCode)
        Me.Controls.Add(Me.lblRefID)
        Me.Controls.Add(Me.lblResult)
        Me.Controls.Add(Me.Button18)
        Me.Controls.Add(Me.Button17)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button19)
        Me.Controls.Add(Me.txtRefNum)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Text3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextAmount)
        Me.Controls.Add(Me.LabelAmount)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Frame1)
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "MerchantWARE"
        Me.Text = "MerchantWARE"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control to one moves any Handles-bound
    ''' event handlers over to the new instance.
    ''' </summary>
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    ''' <summary>
    ''' These five result labels sit at y=170 and are hidden. That is just below the 168-pixel
    ''' client height, so they stay out of view even if made visible, unless the form is enlarged.
    ''' </summary>
    Friend WithEvents lblLast4Digits As System.Windows.Forms.Label
    Friend WithEvents lblResultURL As System.Windows.Forms.Label
    Friend WithEvents lblAuthCode As System.Windows.Forms.Label
    Friend WithEvents lblRefID As System.Windows.Forms.Label
    Friend WithEvents lblResult As System.Windows.Forms.Label
    ''' <summary>
    ''' The browser sits at (22, 237) with a size of 420 by 520, entirely below the 168-pixel client
    ''' area, and starts hidden. Showing it takes both Visible = True and a taller form.
    ''' </summary>
    Friend WithEvents wb As System.Windows.Forms.WebBrowser
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    ''' <summary>
    ''' Timer1 to Timer6 tick every 2000 ms and Timer7 every 500 ms. None is enabled in
    ''' InitializeComponent, so they only tick after code starts them.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents Timer5 As System.Windows.Forms.Timer
    Friend WithEvents Timer6 As System.Windows.Forms.Timer
    Friend WithEvents Timer7 As System.Windows.Forms.Timer
    Friend WithEvents txtRefNum As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LabelAmount As System.Windows.Forms.Label
    Friend WithEvents LabelSiteID As System.Windows.Forms.Label
    Friend WithEvents LabelKey As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Command18 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Starts hidden, like Label3, which shares its row at y=148.
    ''' </summary>
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    ''' <summary>
    ''' The picture boxes come in pairs at the same spot: 4 and 6 at (264, 40), and 3 and 2 at (264,
    ''' 64). Boxes 6 and 2 start hidden, so only one box of each pair shows until Visible is
    ''' changed.
    ''' </summary>
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' Ticks1 starts at zero because no initializer is given.
    ''' </summary>
    Dim Ticks1 As Integer
    ''' <summary>
    ''' These strings start as Nothing. VB operators such as &amp; and = treat that like an empty
    ''' string, but calling an instance member such as Length on one throws.
    ''' </summary>
    Dim resultURL As String
    Dim strAmount As String
    Dim sURL As String
    Dim strName As String
    Dim transportKey As String
    Dim MerchantID As String
    Dim UserID As String
    Dim Amount As String
    Dim Invoice As String
    Dim StrTerminalID As String


    ''' <summary>
    ''' These fields have no initializer, so they stay Nothing until something assigns them.
    ''' </summary>
    Dim Status As String
    Dim AuthorizationCode As String
    Dim AccountNumber As String


    Dim Token As String
    Dim PaymentType As String
    Dim TransactionType As String
    Dim ErrorMessage1 As String
    ''' <summary>
    ''' Single keeps about seven significant digits, so an amount is stored only approximately. For
    ''' example, 123456.78 becomes 123456.78125. The field starts at 0.
    ''' </summary>
    Dim AmountApproved As Single

    Dim webReq As System.Net.WebRequest
    Dim xmlString As String


End Class
