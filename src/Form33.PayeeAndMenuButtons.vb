' Autocompletes the payee typed into Combo2 from its own item list, then fills the category
' (Combo3) and amount (Text4) from the latest matching row in the SQLite Accounting table for the
' account in Combo1. The visibility of the ImgOpt1 and ImgOpt2 picture boxes acts as a mode switch
' that decides whether withdrawals, deposits or either are matched. Selecting an account refreshes
' the grid and moves focus to the first visible entry combo. The button handlers nudge the clicked
' button down one pixel and back as press feedback, then close the form, open the reports form, or
' reset the entry fields through clearacc.
Imports System.Data.SQLite
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class Form33
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Button17 sets this to False after clearacc empties the entry fields.
    ''' </summary>
    Dim edit As Boolean

    Public WithEvents Text4 As System.Windows.Forms.TextBox
    Public WithEvents Text3 As System.Windows.Forms.TextBox
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents Combo1 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Whichever of ImgOpt1 and ImgOpt2 is visible selects the lookup mode in Combo2_TextChanged:
    ''' ImgOpt1 matches rows with zero deposit and shows the withdrawal, ImgOpt2 matches rows with
    ''' zero withdrawal and shows the deposit, and neither matches either kind.
    ''' </summary>
    Public WithEvents ImgOpt1 As System.Windows.Forms.PictureBox
    Public WithEvents ImgOpt2 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' ImgChk1 and ImgUnChk1 are shown as a pair of states; clearacc leaves the unchecked image
    ''' visible.
    ''' </summary>
    Public WithEvents ImgChk1 As System.Windows.Forms.PictureBox
    Public WithEvents ImgUnChk1 As System.Windows.Forms.PictureBox


    Private Sub Combo2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo2.TextChanged


        Dim Length1, Length2 As Short
        Dim I, K As Short
        Dim Flag, Flag1 As String
        Dim Flag2 As String

        Dim max As Short
        max = Combo2.Items.Count

        ' Blank or all-space text skips both the completion and the database lookup, so Combo3 and
        ' Text4 keep their current values.
        If Trim(Combo2.Text) <> "" Then
            If AutoComplete Then
                ' The flag is cleared first so that the Combo2.Text assignment below does not
                ' re-enter this handler and complete or query a second time. It is set back at the
                ' end only when AutoCompleteSetting is true.
                AutoComplete = False
                For I = 0 To CShort(max - 1)
                    ' The typed text is compared, ignoring case, with the prefix of each item that
                    ' has the same length as the trimmed text.
                    If UCase(Combo2.Text) = UCase(Microsoft.VisualBasic.Left(VB6.GetItemString(Combo2, I), Len(Trim(Combo2.Text)))) Then
                        Length1 = CShort(Len(VB6.GetItemString(Combo2, I)))
                        Length2 = CShort(Len(Combo2.Text))
                        ' K is the number of characters still to add. Typing "gr" against the item
                        ' "Grocer" gives Length1 = 6, Length2 = 2 and K = 4. The text becomes
                        ' "grocer" with the last four characters selected, so further typing
                        ' replaces them.
                        K = CShort(Length1 - Length2)
                        Combo2.Text = Combo2.Text & Microsoft.VisualBasic.Right(VB6.GetItemString(Combo2, I), K)
                        Combo2.SelectionStart = Length2
                        Combo2.SelectionLength = K
                        I = max
                    End If


                Next I


                ' The texts are read after completion, so the lookup uses the whole completed
                ' payee and not only the typed prefix.
                Flag = Combo1.Text
                Flag1 = Combo2.Text
                Flag2 = Combo5.Text

                'open accounting database==========================================================================
                OpenAccounting()

                Dim Conn As New SQLiteConnection(SQLConnectionString)


                ' Query database for name===========================================================================
                Dim Command As New SQLiteCommand("SELECT * FROM Accounting WHERE payee = @Criteriastring2 And accountID = @Criteriastring1", Conn)

                ' Parameters carry the payee and account text into the query, which already limits
                ' the rows to the Combo1 account.
                Command.Parameters.AddWithValue("@Criteriastring2", Flag1)
                Command.Parameters.AddWithValue("@Criteriastring1", Flag)


                ' Fetch the results into a DataReader===============================================================
                Conn.Open()
                Dim Reader As SQLiteDataReader, Rows As Integer
                Reader = Command.ExecuteReader()

                ' Create a DataTable================================================================================
                Dim Table As New DataTable(TableString)
                ' Table.Load reads every result row from the reader, so the scan below works on
                ' the in-memory table through BindingSource2.
                Table.Load(Reader)

                ' Assign DataSource to the BindingSource============================================================
                BindingSource2.DataSource = Table
                ' When the table is empty this Current is Nothing, but it is only read after the
                ' Count check below.
                Dim row As DataRowView = BindingSource2.Current

                If BindingSource2.Count > 0 Then

                    ' Scanning starts at the last row and steps backward, so the last matching row
                    ' in the table's order supplies the category and the amount.
                    BindingSource2.MoveLast()


                    row = BindingSource2.Current
                    ' Text4 is cleared only when rows exist. An empty Text4 is what the position-0
                    ' check below uses to tell that no match has been found yet.
                    Text4.Text = ""

                    Do

                        If ImgOpt1.Visible = True Then
                            ' In withdrawal mode a row counts only when its deposit is zero, and
                            ' its withdrawal is shown with Decimals1 places.
                            If UCase(Trim(Flag1)) = UCase(Trim(row.Row.Item("payee"))) And CDbl(Trim(row.Row.Item("deposit"))) = 0 And row.Row.Item("accountid") = Flag Then
                                Combo3.Text = CType(row.Row.Item("Category"), String)
                                Text4.Text = CType(FormatNumber(row.Row.Item("withdrawal"), Decimals1), String)

                                ' Jumping to the first row after a match makes the MovePrevious
                                ' below stay at position 0. The loop's Position > 0 test then
                                ' fails, so scanning stops at this match.
                                If BindingSource2.Count > 0 Then
                                    BindingSource2.MoveFirst()
                                    row = BindingSource2.Current
                                End If

                            End If
                        ElseIf ImgOpt2.Visible = True Then
                            ' Deposit mode mirrors the branch above: only rows with zero
                            ' withdrawal count, and their deposit is shown.
                            If UCase(Trim(Flag1)) = UCase(Trim(row.Row.Item("payee"))) And CDbl(Trim(row.Row.Item("withdrawal"))) = 0 And row.Row.Item("accountid") = Flag Then
                                Combo3.Text = CType(row.Row.Item("Category"), String)
                                Text4.Text = CType(FormatNumber(row.Row.Item("deposit"), Decimals1), String)

                                If BindingSource2.Count > 0 Then
                                    BindingSource2.MoveFirst()
                                    row = BindingSource2.Current
                                End If

                            End If
                        Else
                            ' With neither option image visible, the row's accountid is compared
                            ' with Combo5's text instead of Combo1's. Because the query already
                            ' filtered on Combo1, a row matches only when both texts name its
                            ' account. The amount shown is the withdrawal when the deposit is
                            ' zero, and the deposit otherwise.
                            If UCase(Trim(Flag1)) = UCase(Trim(row.Row.Item("payee"))) And row.Row.Item("accountid") = Flag2 Then
                                Combo3.Text = CType(row.Row.Item("Category"), String)
                                If CDbl(Trim(row.Row.Item("deposit"))) = 0 Then
                                    Text4.Text = CType(FormatNumber(row.Row.Item("withdrawal"), Decimals1), String)
                                Else
                                    Text4.Text = CType(FormatNumber(row.Row.Item("deposit"), Decimals1), String)

                                End If

                                If BindingSource2.Count > 0 Then
                                    BindingSource2.MoveFirst()
                                    row = BindingSource2.Current
                                End If
                            End If

                        End If
                        ' At position 0 MovePrevious does not move. With a single row, that row is
                        ' therefore examined in the body and, if it did not match, again in the
                        ' block below.
                        BindingSource2.MovePrevious()
                        row = BindingSource2.Current
                        ' Unless it is the only row, the loop body never looks at the row at
                        ' position 0, so it is checked here, but only while this lookup has filled
                        ' in no amount.
                        If Trim(Text4.Text) = "" Then
                            If BindingSource2.Position = 0 Then
                                If ImgOpt1.Visible = True Then
                                    If UCase(Trim(Flag1)) = UCase(Trim(row.Row.Item("payee"))) And CDbl(Trim(row.Row.Item("deposit"))) = 0 And row.Row.Item("accountid") = Flag Then
                                        Combo3.Text = CType(row.Row.Item("Category"), String)
                                        Text4.Text = CType(FormatNumber(row.Row.Item("withdrawal"), Decimals1), String)

                                        If BindingSource2.Count > 0 Then
                                            BindingSource2.MoveFirst()
                                            row = BindingSource2.Current
                                        End If

                                    End If
                                ElseIf ImgOpt2.Visible = True Then
                                    If UCase(Trim(Flag1)) = UCase(Trim(row.Row.Item("payee"))) And CDbl(Trim(row.Row.Item("withdrawal"))) = 0 And row.Row.Item("accountid") = Flag Then
                                        Combo3.Text = CType(row.Row.Item("Category"), String)
                                        Text4.Text = CType(FormatNumber(row.Row.Item("deposit"), Decimals1), String)

                                        If BindingSource2.Count > 0 Then
                                            BindingSource2.MoveFirst()
                                            row = BindingSource2.Current
                                        End If

                                    End If
                                Else
                                    If UCase(Trim(Flag1)) = UCase(Trim(row.Row.Item("payee"))) And row.Row.Item("accountid") = Flag2 Then
                                        Combo3.Text = CType(row.Row.Item("Category"), String)
                                        If CDbl(Trim(row.Row.Item("deposit"))) = 0 Then
                                            Text4.Text = CType(FormatNumber(row.Row.Item("withdrawal"), Decimals1), String)
                                        Else
                                            Text4.Text = CType(FormatNumber(row.Row.Item("deposit"), Decimals1), String)

                                        End If

                                        If BindingSource2.Count > 0 Then
                                            BindingSource2.MoveFirst()
                                            row = BindingSource2.Current
                                        End If
                                    End If

                                End If

                            End If
                        End If

                    Loop While BindingSource2.Position > 0
                End If

                ' The reader and the connection are closed only after the table is loaded and the
                ' scan has finished.
                Reader.Close()
                Conn.Close()


                If AutoCompleteSetting Then AutoComplete = True
            End If
        End If

    End Sub

    
    ''' <summary>
    ''' Picking an account shows and refreshes the grid. Focus then goes to the first visible
    ''' control of Combo5, Combo4 and Combo2, checked in that order.
    ''' </summary>
    Private Sub Combo1_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo1.SelectedValueChanged


        DataGridView1.Visible = True

        RefreshGrid()


        If Combo5.Visible Then
            Combo5.Focus()
        ElseIf Combo4.Visible Then
            Combo4.Focus()
        ElseIf Combo2.Visible Then
            Combo2.Focus()
        End If


    End Sub

#Region "=== Buttons ============================================================================================================================================================================================="

    '*******************************************************
    ' Button22=======================================================================================================
    '*******************************************************

    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click

        ' Moving the button down one pixel, calling Pause(0.04) and moving it back gives a pressed
        ' look. Each button handler below opens with the same pattern.
        Button22.Top = Button22.Top + 1
        Pause(0.04)
        Button22.Top = Button22.Top - 1

        ' This form closes before Form1 is shown and brought forward.
        Me.Close()

        Form1.Show()
        Form1.Activate()

    End Sub

  

    '*******************************************************
    ' Button7=======================================================================================================
    '*******************************************************


    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        Button7.Top = Button7.Top + 1
        Pause(0.04)
        Button7.Top = Button7.Top - 1


        ' The reports form is shown and activated while this form stays open.
        With AccountingReports
            .Show()
            .Activate()
        End With

    End Sub

#End Region

   
    '*******************************************************
    ' Button17=======================================================================================================
    '*******************************************************

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click

        Button17.Top = Button17.Top + 1
        Pause(0.04)
        Button17.Top = Button17.Top - 1

        ' The entry fields are emptied first, and edit is reset afterwards.
        clearacc()

        edit = False

    End Sub

    '*******************************************************
    ' clearacc=======================================================================================================
    '*******************************************************

    Public Sub clearacc()

        ' Resets the entry fields for a new entry. The four combos, Text1, Text2 and Text4 are
        ' blanked, and Text3 is filled with today's date converted to text. The check images
        ' switch to the unchecked state.
        Combo2.Text = ""


        Combo3.Text = ""
        Combo4.Text = ""
        Combo5.Text = ""

        Text1.Text = ""
        Text2.Text = ""
        Text3.Text = Today
        Text4.Text = ""

        ImgChk1.Visible = False
        ImgUnChk1.Visible = True


    End Sub

End Class
