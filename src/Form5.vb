' Copies a customer's name, address and phone numbers from the form's text boxes into shared sale
' variables when Button17 is clicked, then closes the form and calls FinishSale. The button is
' first nudged down and back up as click feedback, and then the values are read.
Partial Class Form5
    Inherits System.Windows.Forms.Form

    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Text15 As System.Windows.Forms.TextBox
    Public WithEvents Text14 As System.Windows.Forms.TextBox
    Public WithEvents Text13 As System.Windows.Forms.TextBox
    Public WithEvents Text8 As System.Windows.Forms.TextBox
    Public WithEvents Text7 As System.Windows.Forms.TextBox
    Public WithEvents Text5 As System.Windows.Forms.TextBox
    Public WithEvents Text3 As System.Windows.Forms.TextBox
    Public WithEvents Text9 As System.Windows.Forms.TextBox
    Public WithEvents Text4 As System.Windows.Forms.TextBox
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Public WithEvents Frame7 As System.Windows.Forms.GroupBox
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Public WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Public WithEvents Label22 As System.Windows.Forms.Label

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click

        ' Moves the button down one pixel, waits, and moves it back, so it looks pressed and ends
        ' where it started.
        Button17.Top = Button17.Top + 1

        Pause(0.04)

        Button17.Top = Button17.Top - 1

        ' The name fields are only trimmed and have no "none" fallback, so empty boxes store empty
        ' names.
        FName = Trim(Text1.Text)
        Lname = Trim(Text2.Text)
        ' Each optional field falls back to "none" when its box is empty. The test is made on the
        ' untrimmed text, so a box holding only spaces passes it and stores an empty string
        ' instead of "none".
        If Text9.Text <> "" Then
            Address = Trim(Text9.Text)
        Else
            Address = "none"
        End If

        If Text8.Text <> "" Then
            city = Trim(Text8.Text)
        Else
            city = "none"
        End If

        If Text13.Text <> "" Then
            State = Trim(Text13.Text)
        Else
            State = "none"
        End If

        If Text14.Text <> "" Then
            Zip = Trim(Text14.Text)
        Else
            Zip = "none"
        End If

        If Text15.Text <> "" Then
            Country = Trim(Text15.Text)
        Else
            Country = "none"
        End If

        If Text3.Text <> "" Then
            home = Trim(Text3.Text)
        Else
            home = "none"
        End If

        If Text5.Text <> "" Then
            Cell = Trim(Text5.Text)
        Else
            Cell = "none"
        End If

        If Text7.Text <> "" Then
            Work = Trim(Text7.Text)
        Else
            Work = "none"
        End If

        ' CInt throws if Text4 is empty or not numeric, which ends the handler before the form
        ' closes. A fractional entry is rounded to the nearest even integer, so "2.5" becomes 2.
        customerid = CInt(Text4.Text)


        ' Every field is copied into the shared sale data before the form is closed, and
        ' FinishSale runs only after the dialog is gone.
        Me.Close()

        FinishSale()

    End Sub


End Class
