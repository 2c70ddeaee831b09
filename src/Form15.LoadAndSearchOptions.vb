' Drives a search screen. On load it centres and shows itself and puts the cursor in Text1, and
' pressing Enter there with non-blank text runs the same handler as clicking Button8. Five pairs
' of picture boxes act as a single-choice option group: each ImgOpt/ImgUnOpt pair holds the
' selected and unselected image of one option, and only one image of a pair is visible. Button20
' leaves the form and returns to Form1.
Option Strict Off
Option Explicit On
Partial Friend Class Form15
	Inherits System.Windows.Forms.Form
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents ImgUnOpt2 As System.Windows.Forms.PictureBox
	Public WithEvents ImgOpt2 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnOpt3 As System.Windows.Forms.PictureBox
	Public WithEvents ImgOpt3 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnOpt4 As System.Windows.Forms.PictureBox
	Public WithEvents ImgOpt4 As System.Windows.Forms.PictureBox
	Public WithEvents ImgOpt1 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnOpt1 As System.Windows.Forms.PictureBox
	Dim DataGrid1SetFocus As Boolean
''' <summary>
''' Shifting the button down one pixel around the Pause(0.04) call and back gives a pressed look
''' before this form closes and Form1 is shown and brought to the front.
''' </summary>
Private Sub Button20_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button20.Click
		Button20.Top = Button20.Top + 1
		Pause(0.04)
		Button20.Top = Button20.Top - 1
		Me.Close()
		Form1.Show()
		Form1.Activate()
End Sub
Private Sub DataGrid1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DataGridView1.Enter
		' This handler only ever sets the flag to True.
		DataGrid1SetFocus = True
End Sub
Private Sub Form15_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		CenterForm(Me)

		' Showing the form inside Load makes Text1 visible, so the Focus call that follows can
		' move the cursor there.
		Me.Show()
		Activate()
		Text1.Focus()
			End Sub
	
	Private Sub ImgUnOpt1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnOpt1.Click
	
		' Selecting option 1 shows its selected image and puts options 2 to 5 back to their
		' unselected images, so at most one option looks selected. Each handler below does the
		' same for its own option.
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
	End Sub
	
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
	End Sub
	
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
	End Sub
	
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
	End Sub
	
	Private Sub ImgUnOpt5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnOpt5.Click
	
		ImgOpt5.Visible = True
		ImgUnOpt5.Visible = False
		ImgOpt2.Visible = False
		ImgUnOpt2.Visible = True
		ImgOpt3.Visible = False
		ImgUnOpt3.Visible = True
		ImgOpt1.Visible = False
		ImgUnOpt1.Visible = True
		ImgOpt4.Visible = False
		ImgUnOpt4.Visible = True
		
	End Sub
	
	Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
		' Code 13 is Enter. Trim stops text that is only spaces from starting the search: "  "
		' becomes "" and the call is skipped.
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If KeyAscii = 13 And Trim(Text1.Text) <> "" Then
			Call Button8_Click(Button8, New System.EventArgs())
		End If
		' KeyAscii is not changed in this handler, so the key reaches the text box unless it was a
		' null character (code 0).
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	
	
	Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
	End Sub
	
	Private Sub PrintDocument1_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.EndPrint
	End Sub
	
End Class
