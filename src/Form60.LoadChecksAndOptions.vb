' Picture-box pairs stand in for check boxes and option buttons on a form for printing the text in
' Text12 or running a mail merge. Each pair has a "selected" image and an "unselected" image, and
' the visible one is the state. Clicking the visible image runs a handler that swaps which image
' is shown. Options 1–7 form one exclusive group, and options 8 and 9 form another. The print
' button reads ImgOpt9.Visible to choose its path, and the reset button calls the option handlers
' directly so it reuses their group logic.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class Form60
	Inherits System.Windows.Forms.Form

	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents Text2 As System.Windows.Forms.TextBox
	Public WithEvents Text3 As System.Windows.Forms.TextBox
	Public WithEvents Text4 As System.Windows.Forms.TextBox
	Public WithEvents Text5 As System.Windows.Forms.TextBox
	Public WithEvents Text6 As System.Windows.Forms.TextBox
	''' <summary>
	''' ImgOpt/ImgUnOpt pairs for options 1–7: code treats ImgOptN.Visible as "option N selected",
	''' and the handlers below keep exactly one ImgOpt in this group visible.
	''' </summary>
	Public WithEvents ImgOpt2 As System.Windows.Forms.PictureBox
	Public WithEvents ImgOpt1 As System.Windows.Forms.PictureBox
	Public WithEvents ImgOpt3 As System.Windows.Forms.PictureBox
	Public WithEvents ImgOpt4 As System.Windows.Forms.PictureBox
	Public WithEvents ImgOpt5 As System.Windows.Forms.PictureBox
	Public WithEvents ImgOpt6 As System.Windows.Forms.PictureBox
	Public WithEvents ImgOpt7 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnOpt2 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnOpt1 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnOpt3 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnOpt4 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnOpt5 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnOpt6 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnOpt7 As System.Windows.Forms.PictureBox
	Public WithEvents Text10 As System.Windows.Forms.TextBox
	Public WithEvents Text9 As System.Windows.Forms.TextBox
	Public WithEvents Text8 As System.Windows.Forms.TextBox
	Public WithEvents Text7 As System.Windows.Forms.TextBox
	''' <summary>
	''' ImgChk/ImgUnChk pairs are independent two-state checks; each click handler flips only its
	''' own pair, so any number of checks can be on at once.
	''' </summary>
	Public WithEvents ImgChk1 As System.Windows.Forms.PictureBox
	Public WithEvents ImgChk2 As System.Windows.Forms.PictureBox
	Public WithEvents ImgChk3 As System.Windows.Forms.PictureBox
	Public WithEvents ImgChk4 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnChk1 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnChk2 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnChk3 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnChk4 As System.Windows.Forms.PictureBox
	Public WithEvents ImgChk7 As System.Windows.Forms.PictureBox
	Public WithEvents ImgChk6 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnChk7 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnChk6 As System.Windows.Forms.PictureBox
	Public WithEvents ImgChk5 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnChk5 As System.Windows.Forms.PictureBox
	''' <summary>
	''' Text12 is both the printed content and the font source. Printing reads Text12.Font, and at
	''' load Combo6 and Text15 are filled from it.
	''' </summary>
	Public WithEvents Text12 As System.Windows.Forms.TextBox
	''' <summary>
	''' Options 8 and 9 form a separate two-way group; ImgOpt9.Visible decides whether Button18 runs
	''' MailMerge or prints Text12.
	''' </summary>
	Public WithEvents ImgOpt8 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnOpt8 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnOpt9 As System.Windows.Forms.PictureBox
	Public WithEvents ImgOpt9 As System.Windows.Forms.PictureBox
	Friend WithEvents Button19 As System.Windows.Forms.Button
	Friend WithEvents Button20 As System.Windows.Forms.Button
	Friend WithEvents Button18 As System.Windows.Forms.Button
	Friend WithEvents Button17 As System.Windows.Forms.Button
	Public WithEvents Combo6 As System.Windows.Forms.ComboBox
	Public WithEvents Text15 As System.Windows.Forms.TextBox
	Public WithEvents Text11 As System.Windows.Forms.TextBox
	
    ''' <summary>
    ''' Prints after a brief press animation: the button drops one pixel, Pause waits, and the
    ''' button returns to its place.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
		
		Button18.Top = Button18.Top + 1
		Pause((0.04))
		Button18.Top = Button18.Top - 1
		
		' ReportsPrintSet runs before either branch, so both the mail merge and the plain print
		' start from whatever it sets up.
		ReportsPrintSet()
		
		' Option 9 selected means MailMerge; otherwise Text12 is sent to SharePrinter.Printer.
		If ImgOpt9.Visible = True Then
			MailMerge()
		Else
			' Font name and size are set before Print so the text is rendered with Text12's font.
			' They come from Text12.Font, not from Combo6 or Text15 directly; EndDoc then finishes
			' the job.
			SharePrinter.Printer.FontName = Text12.Font.Name
			SharePrinter.Printer.FontSize = Text12.Font.Size
			SharePrinter.Printer.Print(Text12.Text)
			SharePrinter.Printer.EndDoc()
		End If
		
	End Sub
	
	
	''' <summary>
	''' Restores the form's defaults after the same press animation used by the other buttons.
	''' </summary>
	Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
		
		Button19.Top = Button19.Top + 1
		Pause((0.04))
		Button19.Top = Button19.Top - 1
		
		' Calling the option handlers instead of setting images here keeps the group rule in one
		' place: option 2 becomes the only selection among 1–7, and option 8 is selected over 9,
		' so Button18 will print rather than merge.
		Call ImgUnOpt2_Click(ImgUnOpt2, New System.EventArgs())
		Call ImgUnOpt8_Click(ImgUnOpt8, New System.EventArgs())
		' Default checks: 1–4, 6 and 7 off, 5 on. Both images of each pair are set so only one
		' stays visible.
		ImgChk1.Visible = False
		ImgUnChk1.Visible = True
		ImgChk2.Visible = False
		ImgUnChk2.Visible = True
		ImgChk3.Visible = False
		ImgUnChk3.Visible = True
		ImgChk4.Visible = False
		ImgUnChk4.Visible = True
		ImgChk5.Visible = True
		ImgUnChk5.Visible = False
		ImgChk6.Visible = False
		ImgUnChk6.Visible = True
		ImgChk7.Visible = False
		ImgUnChk7.Visible = True
		' Text1–Text10 and Text12 are emptied while Text11 gets "5160"; Text15 and Combo6 are left
		' showing the previous font values.
		Text1.Text = ""
		Text2.Text = ""
		Text3.Text = ""
		Text4.Text = ""
		Text5.Text = ""
		Text6.Text = ""
		Text7.Text = ""
		Text8.Text = ""
		Text9.Text = ""
		Text10.Text = ""
		Text11.Text = "5160"
		Text12.Text = ""
		
	End Sub
	
	
	''' <summary>
	''' Closes this form and returns to Form1; Form1 is shown and activated after Close so it ends
	''' up in front.
	''' </summary>
	Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
		
		Button20.Top = Button20.Top + 1
		Pause((0.04))
		Button20.Top = Button20.Top - 1
		
		Me.Close()
		Form1.Show()
		Form1.Activate()
		
	End Sub
	
    ''' <summary>
    ''' Adjusts layout for a small screen, then fills the font list and mirrors Text12's font into
    ''' the controls.
    ''' </summary>
    Private Sub Form60_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load


        ' When SmallScreen is 600, Text12 shrinks by 112, and the four buttons and the form move
        ' or shrink by the same 112. For example, a button at Top 500 moves to 388, so it keeps
        ' its gap below the shortened text box.
        If SmallScreen = 600 Then

            Text12.Height = Text12.Height - (112)
            Button17.Top = Button17.Top - (112)
            Button18.Top = Button18.Top - (112)
            Button19.Top = Button19.Top - (112)
            Button20.Top = Button20.Top - (112)
            Me.Height = Me.Height - (112)

        End If
        Dim fontFamily As System.Drawing.FontFamily
        ' BeginUpdate/EndUpdate suppress redrawing while one item per installed font family is
        ' added, so the combo repaints once instead of per font.
        Combo6.BeginUpdate()

        For Each fontFamily In System.Drawing.FontFamily.Families
            Combo6.Items.Add(fontFamily.Name)
        Next fontFamily

        Combo6.EndUpdate()

        ' Combo6 shows Text12's font name even if that name was not in the list. Text15 gets the
        ' size through CStr, so 9.75 becomes "9.75" or "9,75" depending on the current culture.
        Combo6.Text = Text12.Font.Name
        Text15.Text = CStr(Text12.Font.Size)


    End Sub
	
	''' <summary>
	''' Only the visible image of a pair can be clicked, so this handler runs while check 1 is on.
	''' It hides the checked image and shows the unchecked one; handlers 2–7 below do the same for
	''' their pairs.
	''' </summary>
	Private Sub ImgChk1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgChk1.Click
		ImgChk1.Visible = False
		ImgUnChk1.Visible = True
	End Sub
	
	Private Sub ImgChk2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgChk2.Click
		ImgChk2.Visible = False
		ImgUnChk2.Visible = True
	End Sub
	
	Private Sub ImgChk3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgChk3.Click
		ImgChk3.Visible = False
		ImgUnChk3.Visible = True
	End Sub
	
	Private Sub ImgChk4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgChk4.Click
		ImgChk4.Visible = False
		ImgUnChk4.Visible = True
	End Sub
	
	Private Sub ImgChk5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgChk5.Click
		ImgChk5.Visible = False
		ImgUnChk5.Visible = True
	End Sub
	
	Private Sub ImgChk6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgChk6.Click
		ImgChk6.Visible = False
		ImgUnChk6.Visible = True
	End Sub
	
	Private Sub ImgChk7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgChk7.Click
		ImgChk7.Visible = False
		ImgUnChk7.Visible = True
	End Sub
	
	''' <summary>
	''' The reverse of ImgChk1_Click: clicking the unchecked image turns check 1 on. The handlers
	''' through ImgUnChk7 follow the same two-line swap.
	''' </summary>
	Private Sub ImgUnChk1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnChk1.Click
		ImgUnChk1.Visible = False
		ImgChk1.Visible = True
	End Sub
	
	Private Sub ImgUnChk2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnChk2.Click
		ImgUnChk2.Visible = False
		ImgChk2.Visible = True
	End Sub
	
	Private Sub ImgUnChk3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnChk3.Click
		ImgUnChk3.Visible = False
		ImgChk3.Visible = True
	End Sub
	
	Private Sub ImgUnChk4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnChk4.Click
		ImgUnChk4.Visible = False
		ImgChk4.Visible = True
	End Sub
	
	Private Sub ImgUnChk5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnChk5.Click
		ImgUnChk5.Visible = False
		ImgChk5.Visible = True
	End Sub
	
	Private Sub ImgUnChk6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnChk6.Click
		ImgUnChk6.Visible = False
		ImgChk6.Visible = True
	End Sub
	
	Private Sub ImgUnChk7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnChk7.Click
		ImgUnChk7.Visible = False
		ImgChk7.Visible = True
	End Sub
	
	''' <summary>
	''' Selects option 1 by showing its selected image and forcing every other option in 1–7 to its
	''' unselected image. Options 8 and 9 are untouched.
	''' </summary>
	Private Sub ImgUnOpt1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnOpt1.Click
		ImgOpt1.Visible = True
		ImgUnOpt1.Visible = False
		ImgOpt2.Visible = False
		ImgUnOpt2.Visible = True
		ImgOpt3.Visible = False
		ImgUnOpt3.Visible = True
		ImgOpt4.Visible = False
		ImgUnOpt4.Visible = True
		ImgOpt5.Visible = False
		ImgUnOpt5.Visible = True
		ImgOpt6.Visible = False
		ImgUnOpt6.Visible = True
		ImgOpt7.Visible = False
		ImgUnOpt7.Visible = True
		
	End Sub
	
	''' <summary>
	''' Same pattern for option 2, the handler Button19 calls to make option 2 the default. Each
	''' line pair must set both images, or a pair could show two images or none.
	''' </summary>
	Private Sub ImgUnOpt2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnOpt2.Click
		ImgOpt2.Visible = True
		ImgUnOpt2.Visible = False
		ImgOpt1.Visible = False
		ImgUnOpt1.Visible = True
		ImgOpt3.Visible = False
		ImgUnOpt3.Visible = True
		ImgOpt4.Visible = False
		ImgUnOpt4.Visible = True
		ImgOpt5.Visible = False
		ImgUnOpt5.Visible = True
		ImgOpt6.Visible = False
		ImgUnOpt6.Visible = True
		ImgOpt7.Visible = False
		ImgUnOpt7.Visible = True
		
	End Sub
	
	''' <summary>
	''' Option 3 selected; the other six options in the group are cleared in the same way.
	''' </summary>
	Private Sub ImgUnOpt3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnOpt3.Click
		ImgOpt3.Visible = True
		ImgUnOpt3.Visible = False
		ImgOpt2.Visible = False
		ImgUnOpt2.Visible = True
		ImgOpt1.Visible = False
		ImgUnOpt1.Visible = True
		ImgOpt4.Visible = False
		ImgUnOpt4.Visible = True
		ImgOpt5.Visible = False
		ImgUnOpt5.Visible = True
		ImgOpt6.Visible = False
		ImgUnOpt6.Visible = True
		ImgOpt7.Visible = False
		ImgUnOpt7.Visible = True
		
	End Sub
	
	''' <summary>
	''' Option 4 selected; the other six options in the group are cleared.
	''' </summary>
	Private Sub ImgUnOpt4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnOpt4.Click
		ImgOpt4.Visible = True
		ImgUnOpt4.Visible = False
		ImgOpt2.Visible = False
		ImgUnOpt2.Visible = True
		ImgOpt3.Visible = False
		ImgUnOpt3.Visible = True
		ImgOpt1.Visible = False
		ImgUnOpt1.Visible = True
		ImgOpt5.Visible = False
		ImgUnOpt5.Visible = True
		ImgOpt6.Visible = False
		ImgUnOpt6.Visible = True
		ImgOpt7.Visible = False
		ImgUnOpt7.Visible = True
		
	End Sub
	
	''' <summary>
	''' Option 5 selected; the other six options in the group are cleared.
	''' </summary>
	Private Sub ImgUnOpt5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnOpt5.Click
		ImgOpt5.Visible = True
		ImgUnOpt5.Visible = False
		ImgOpt2.Visible = False
		ImgUnOpt2.Visible = True
		ImgOpt3.Visible = False
		ImgUnOpt3.Visible = True
		ImgOpt4.Visible = False
		ImgUnOpt4.Visible = True
		ImgOpt1.Visible = False
		ImgUnOpt1.Visible = True
		ImgOpt6.Visible = False
		ImgUnOpt6.Visible = True
		ImgOpt7.Visible = False
		ImgUnOpt7.Visible = True
		
	End Sub
	
	''' <summary>
	''' Option 6 selected; the other six options in the group are cleared.
	''' </summary>
	Private Sub ImgUnOpt6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnOpt6.Click
		ImgOpt6.Visible = True
		ImgUnOpt6.Visible = False
		ImgOpt2.Visible = False
		ImgUnOpt2.Visible = True
		ImgOpt3.Visible = False
		ImgUnOpt3.Visible = True
		ImgOpt4.Visible = False
		ImgUnOpt4.Visible = True
		ImgOpt5.Visible = False
		ImgUnOpt5.Visible = True
		ImgOpt1.Visible = False
		ImgUnOpt1.Visible = True
		ImgOpt7.Visible = False
		ImgUnOpt7.Visible = True
		
	End Sub
	
	''' <summary>
	''' Option 7 selected; the rest of the 1–7 group is cleared.
	''' </summary>
	Private Sub ImgUnOpt7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnOpt7.Click
		ImgOpt7.Visible = True
		ImgUnOpt7.Visible = False
		ImgOpt2.Visible = False
		ImgUnOpt2.Visible = True
		ImgOpt3.Visible = False
		ImgUnOpt3.Visible = True
		ImgOpt4.Visible = False
		ImgUnOpt4.Visible = True
		ImgOpt5.Visible = False
		ImgUnOpt5.Visible = True
		ImgOpt6.Visible = False
		ImgUnOpt6.Visible = True
		ImgOpt1.Visible = False
		ImgUnOpt1.Visible = True
		
	End Sub
	
	''' <summary>
	''' Selecting option 8 also clears option 9. This leaves ImgOpt9 hidden, so Button18 takes the
	''' direct-print branch instead of MailMerge.
	''' </summary>
	Private Sub ImgUnOpt8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnOpt8.Click
		ImgOpt8.Visible = True
		ImgUnOpt8.Visible = False
		ImgOpt9.Visible = False
		ImgUnOpt9.Visible = True
	End Sub
End Class
