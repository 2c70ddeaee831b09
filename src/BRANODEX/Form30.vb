' Searches an inventory table for descriptions containing the typed text and fills two parallel
' list boxes: List1 holds item IDs and List2 holds descriptions, at the same index. Two toggling
' images act as a checkbox; while ImgChk1 is shown, only rows with stock above zero are listed,
' and each search resets the box to unchecked. A half-second timer copies List2's scroll position
' onto List1, and clicking either list selects the same row in the other. Double-clicking an ID
' passes it to Form1 by simulating Enter in Form1.Text1.
Option Strict Off
Option Explicit On
Imports PM
Imports System.Data.SQLite
Imports Microsoft.VisualBasic.Compatibility.VB6
Friend Class Form30
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Holds the last List2.TopIndex seen, so Timer1_Tick only moves List1 after List2 scrolls; it
	''' starts as Nothing, which the late-bound comparison treats as zero.
	''' </summary>
	Private LastTopIndex As Object
	
	Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
		
		' Nudging the button down one pixel and back gives a brief pressed look before the action
		' runs.
		Button19.Top = Button19.Top + 1
		Call Pause(0.04)
		Button19.Top = Button19.Top - 1
		
		Me.Close()
		Form1.Show()
		Form1.Activate()
		
	End Sub
	
	Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
		Button18.Top = Button18.Top + 1
		Call Pause(0.04)
		Button18.Top = Button18.Top - 1
		' Timer1 is stopped while both lists are emptied and restarted at the end of the handler.
		Timer1.Enabled = False
		List1.Items.Clear()
		List2.Items.Clear()
		Text2.Text = ""
		Text2.Focus()
		ImgChk1.Visible = False
		ImgUnchk1.Visible = True
		Timer1.Enabled = True
		
		
	End Sub
	
	Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
		Button17.Top = Button17.Top + 1
		Call Pause(0.04)
		Button17.Top = Button17.Top - 1
		
		Timer1.Enabled = False
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		List1.Items.Clear()
		List2.Items.Clear()
		
		' With empty search text no query runs, so the lists stay cleared.
		If Text2.Text <> "" Then
			OpenInventory()
			
			Dim cn As SQLiteConnection
            Dim dr As SQLiteDataReader
            Dim cmd As SQLiteCommand
			
			cn = New SQLiteConnection(sqlConnectionString)
			' Only the description goes in as a parameter, wrapped in % so LIKE matches anywhere,
			' e.g. "bolt" becomes "%bolt%"; ordering by ItemID gives both lists the same row
			' order.
			cmd = New SQLiteCommand("SELECT * FROM " & TableString & " WHERE itemdescription LIKE @Text2 ORDER BY ItemID", cn)
            cmd.Parameters.AddWithValue("@Text2", "%" & Text2.Text & "%")
			
			cn.Open()
			
			dr = cmd.ExecuteReader
			
			List1.BeginUpdate()
			List2.BeginUpdate()
			Do While dr.Read
                ' The unchecked image showing means no filter; otherwise a row is listed only when
                ' its stock is above zero.
                If ImgUnChk1.Visible = True Then
                    List1.Items.Add(dr("itemid"))
                    List2.Items.Add(dr("itemdescription"))
                Else
                    If dr("stock") > 0 Then
                        List1.Items.Add(dr("itemid"))
                        List2.Items.Add(dr("itemdescription"))
                    End If
                End If
			Loop 
			List1.EndUpdate()
			List2.EndUpdate()
			
			dr.Close()
			
			cn.Close()
		End If
		
		
		' The stock filter returns to unchecked after every button search.
		ImgChk1.Visible = False
		ImgUnchk1.Visible = True
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Timer1.Enabled = True
		
	End Sub
	
	Private Sub Form30_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Call CenterForm(Me)
        Timer1.Enabled = True
        ' The timer ticks every 500 ms.
        Timer1.Interval = 500

    End Sub
	
    Private Sub ImgChk1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgChk1.Click
		ImgChk1.Visible = False
		ImgUnchk1.Visible = True
	End Sub
	
    Private Sub ImgUnChk1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnChk1.Click
		ImgUnchk1.Visible = False
		ImgChk1.Visible = True
	End Sub
	
	Private Sub List1_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.DoubleClick
	
		Dim result As Short
		
		' Setting result to Count ends the loop after the first selected row.
		For result = 0 To List1.Items.Count - 1
			If List1.GetSelected(result) Then
				' Form1.Text7 is set to "1" and Text1 to the ID, then Form1's own Enter handling
				' runs by passing character 13 to its KeyPress handler.
				Form1.Text7.Text = "1"
				Form1.Text1.Text = GetItemString(List1, result)
				Form1.Text1_KeyPress(Nothing, New System.Windows.Forms.KeyPressEventArgs(Microsoft.VisualBasic.ChrW(13)))
                result = List1.Items.Count
            End If
		Next 

	End Sub
	
	Private Sub List1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.SelectedIndexChanged
		
		Dim result As Short
		
		For result = 0 To List1.Items.Count - 1
			If List1.GetSelected(result) Then
				My.Computer.Clipboard.Clear()
				' Selecting an ID copies it to the clipboard.
				My.Computer.Clipboard.SetText(GetItemString(List1, result))
				result = List1.Items.Count
			End If
		Next 
		
	End Sub
	
	
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim currentTop As Integer = List2.TopIndex
        ' List1 is moved only when List2's top row has changed since the last tick.
        If currentTop <> LastTopIndex Then
            List1.TopIndex = currentTop
            LastTopIndex = currentTop
        End If
    End Sub

    Private Sub List1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles List1.Click
        ' Because both lists are filled row for row, the same index names the same item in each.
        List2.SelectedIndex = List1.SelectedIndex
    End Sub

    Private Sub List2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles List2.Click
        List1.SelectedIndex = List2.SelectedIndex
    End Sub

	Private Sub Text2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		' Only Enter with text that is not blank after trimming runs the same query and fill as
		' Button17.
		If KeyAscii = 13 And Trim(Text2.Text) <> "" Then
			
			List1.Items.Clear()
			List2.Items.Clear()
			
			Call OpenInventory()
			
			Dim cn As SQLiteConnection
            Dim dr As SQLiteDataReader
            Dim cmd As SQLiteCommand
			
			cn = New SQLiteConnection(sqlConnectionString)
			cmd = New SQLiteCommand("SELECT * FROM " & TableString & " WHERE itemdescription LIKE @Text2 ORDER BY ItemID", cn)
            cmd.Parameters.AddWithValue("@Text2", "%" & Text2.Text & "%")
			
			cn.Open()
			
			dr = cmd.ExecuteReader
			
			List1.BeginUpdate()
			List2.BeginUpdate()
			Do While dr.Read
                If ImgUnChk1.Visible = True Then
                    List1.Items.Add(dr("itemid"))
                    List2.Items.Add(dr("itemdescription"))
                Else
                    If dr("stock") > 0 Then
                        List1.Items.Add(dr("itemid"))
                        List2.Items.Add(dr("itemdescription"))
                    End If
                End If
			Loop 
			List1.EndUpdate()
			List2.EndUpdate()
			
			dr.Close()
			
			cn.Close()
			
		End If 
		
		
		If KeyAscii = 13 And Trim(Text2.Text) <> "" Then
			ImgChk1.Visible = False
			ImgUnchk1.Visible = True
		End If
		' KeyAscii is not changed above, so the key passes through; only a NUL character is marked
		' handled.
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
End Class
