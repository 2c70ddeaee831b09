' Saves the entry typed into the form's ledger fields to a SQLite table, either as a new record or
' as an update to the record being edited. The click handler first runs the combo boxes' Leave
' handlers, then validates date, amount, payee and account before it touches the database. Which
' SQL runs depends on three things: the shared edit flag, which of the ImgOpt mode images is
' visible, and which transfer-account combos are filled or visible. A single withdrawal or deposit
' writes one row, and a transfer writes a pair of rows, one withdrawal and one deposit. After a
' successful write the form is cleared, its controls are re-enabled and the current mode's click
' handler is replayed.
Imports System.Math
Imports Microsoft.VisualBasic.FileIO
Imports ADODB
Imports System.Data.SqlClient
Imports System.Web
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Data.SQLite

Partial Class Form33
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Mode-selector images; each save re-enables all three and calls one of their click handlers
    ''' directly, so they must be wired before the form can save.
    ''' </summary>
    Public WithEvents ImgUnOpt2 As System.Windows.Forms.PictureBox
    Public WithEvents ImgUnOpt3 As System.Windows.Forms.PictureBox
    Public WithEvents ImgUnOpt1 As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' Key of the record being edited, matched against IdentityColumn by every edit-mode UPDATE;
    ''' for a transfer it is the withdrawal-side row.
    ''' </summary>
    Dim Identity1 As String
    ''' <summary>
    ''' Key of the deposit-side row of a transfer being edited, used only by the second UPDATE of
    ''' the transfer edit path.
    ''' </summary>
    Dim TransferIdentity As String

    ''' <summary>
    ''' Saves the current entry: it validates the input, chooses between INSERT and UPDATE from the
    ''' edit flag, and picks single-row or paired transfer rows from the visible mode image and the
    ''' account combos.
    ''' </summary>
    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click

        ' Shifts the button down one pixel, pauses briefly and moves it back, which gives a
        ' pressed look before any work starts.
        Button21.Top = Button21.Top + 1
        Dim PauseTime As Single = 0.04
        Call Pause(PauseTime)
        Button21.Top = Button21.Top - 1

        ' Runs each non-blank combo's Leave handler before validation, so a user who clicks save
        ' without tabbing out of a box gets the same handling as one who left it.
        If Trim(Me.Combo2.Text) <> "" Then
            Call Combo2_Leave(Combo2, New System.EventArgs)
        End If

        If Trim(Me.Combo5.Text) <> "" Then

            Call combo5_Leave(Combo5, New System.EventArgs)

        End If

        If Trim(Me.Combo4.Text) <> "" Then

            Call combo4_Leave(Combo4, New System.EventArgs)

        End If

        If Trim(Me.Combo3.Text) <> "" Then

            Call combo3_Leave(Combo3, New System.EventArgs)

        End If


        ' VB's And does not short-circuit, so every test here is evaluated; for example, amount
        ' "12.50", a valid date, a payee and Combo1 still reading "Choose Account" fail as a whole
        ' and fall to the message branch at the end.
        If IsDate(Me.Text3.Text) And IsNumeric(Me.Text4.Text) And Trim(Me.Combo2.Text) <> "" And Trim(Me.Combo1.Text) <> "Choose Account" And Trim(Me.Combo1.Text) <> "" Then
            ' A false edit flag means a new entry, so every path below uses INSERT; the edit path
            ' further down uses UPDATE keyed on Identity1.
            If edit = False Then
                ' A visible ImgOpt1 or ImgOpt2 means a single-account withdrawal or deposit; when
                ' neither is visible the entry is handled as a transfer between Combo5 and Combo4.
                If ImgOpt1.Visible = True Or ImgOpt2.Visible = True Then
                    ' OpenAccounting runs before SQLConnectionString and TableString are read, and
                    ' every save branch keeps this order.
                    OpenAccounting()
                    Dim SqlConnection13 As New SQLiteConnection(SQLConnectionString)
                    Dim SqlCommand13 As New SQLiteCommand(SqlCommandString, SqlConnection13)
                    SqlConnection13.Open()

                    ' Blank check number, description and category are stored as the literal
                    ' "none" rather than as empty text, and every insert and update in this
                    ' handler follows the same rule.
                    Dim SqlChkIdVar As String
                    If Trim(Me.Text2.Text) <> "" Then
                        SqlChkIdVar = Trim(Me.Text2.Text)
                    Else
                        SqlChkIdVar = "none"
                    End If

                    Dim SqlDescriptionVar As String
                    If Trim(Me.Text1.Text) <> "" Then
                        SqlDescriptionVar = Trim(Me.Text1.Text)
                    Else
                        SqlDescriptionVar = "none"
                    End If

                    Dim SQLwithdrawalVar As String
                    Dim Sqldepositvar As String
                    ' The amount lands in exactly one column and the other gets "0"; with ImgOpt1
                    ' visible and amount 20, withdrawal is "20" and deposit "0". ImgOpt1 is tested
                    ' first, so it wins if both images are visible.
                    If ImgOpt1.Visible = True Then
                        ' The amount is read as a Decimal and stored as invariant-culture text, so
                        ' 123456.78 keeps its cents.
                        SQLwithdrawalVar = CDec(Me.Text4.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)
                        Sqldepositvar = CStr(0)
                    ElseIf ImgOpt2.Visible = True Then
                        SQLwithdrawalVar = CStr(0)
                        Sqldepositvar = CDec(Me.Text4.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)
                    End If

                    Dim SqlCategoryVar As String
                    If Trim(Me.Combo3.Text) <> "" Then
                        SqlCategoryVar = Trim(Me.Combo3.Text)
                    Else
                        SqlCategoryVar = "none"
                    End If

                    Dim SqlclearedVar As String
                    ' The cleared column holds "C" when the ImgChk1 check image is showing, and
                    ' "none" otherwise.
                    If ImgChk1.Visible = True Then
                        SqlclearedVar = "C"
                    Else
                        SqlclearedVar = "none"
                    End If

                    ' The table name is concatenated because SQL parameters can bind only values,
                    ' not identifiers. On this single-entry path the account comes from Combo1.
                    Dim SqlCommand6 As New SQLiteCommand("INSERT INTO " & TableString & " (checkid, Description, withdrawal, deposit, Category, cleared,[Date], payee, accountid) VALUES (@checkidSqlVar,@DescriptionSqlVar,@withdrawalSqlVar,@depositSqlVar,@CategorySqlVar,@clearedSqlVar,@Text3,@Combo2,@Combo1)", SqlConnection13)
                    SqlCommand6.Parameters.AddWithValue("@checkidSqlVar", SqlChkIdVar)
                    SqlCommand6.Parameters.AddWithValue("@DescriptionSqlVar", SqlDescriptionVar)
                    SqlCommand6.Parameters.AddWithValue("@withdrawalSqlVar", SQLwithdrawalVar)
                    SqlCommand6.Parameters.AddWithValue("@depositSqlVar", Sqldepositvar)
                    SqlCommand6.Parameters.AddWithValue("@CategorySqlVar", SqlCategoryVar)
                    SqlCommand6.Parameters.AddWithValue("@clearedSqlVar", SqlclearedVar)
                    SqlCommand6.Parameters.AddWithValue("@Text3", CDate(Me.Text3.Text))
                    SqlCommand6.Parameters.AddWithValue("@Combo2", Trim(Me.Combo2.Text))
                    SqlCommand6.Parameters.AddWithValue("@Combo1", Trim(Me.Combo1.Text))
                    SqlCommand6.ExecuteNonQuery()
                    SqlConnection13.Close()

                    ' After a save the form is emptied, the edit flag is reset and the controls
                    ' that editing disables are turned back on.
                    clearacc()
                    edit = False
                    Combo1.Enabled = True
                    Combo4.Enabled = True
                    Combo5.Enabled = True
                    Button17.Enabled = True
                    Button18.Enabled = True
                    Button3.Enabled = True
                    Button4.Enabled = True
                    Button7.Enabled = True
                    ImgUnOpt1.Enabled = True
                    ImgUnOpt2.Enabled = True
                    ImgUnOpt3.Enabled = True

                    ' Replays the click handler that matches the visible mode image, with
                    ' ImgUnOpt3 as the fallback when neither ImgOpt1 nor ImgOpt2 is visible.
                    If ImgOpt1.Visible = True Then
                        ImgUnOpt1_Click(ImgUnOpt1, New System.EventArgs)
                    ElseIf ImgOpt2.Visible = True Then
                        ImgUnOpt2_Click(ImgUnOpt1, New System.EventArgs)
                    Else
                        ImgUnOpt3_Click(ImgUnOpt1, New System.EventArgs)
                    End If

                ElseIf Trim(Me.Combo5.Text) <> "" Then

                    If Trim(Me.Combo4.Text) <> "" Then

                        OpenAccounting()

                        Dim SqlConnection2 As New SQLiteConnection(SQLConnectionString)
                        Dim SqlCommand2 As New SQLiteCommand(SqlCommandString, SqlConnection2)
                        SqlConnection2.Open()

                        Dim SqlChkIdVar As String
                        If Trim(Me.Text2.Text) <> "" Then
                            SqlChkIdVar = Trim(Me.Text2.Text)
                        Else
                            SqlChkIdVar = "none"
                        End If

                        Dim SqlDescriptionVar As String
                        If Trim(Me.Text1.Text) <> "" Then
                            SqlDescriptionVar = Trim(Me.Text1.Text)
                        Else
                            SqlDescriptionVar = "none"
                        End If

                        Dim SqlCategoryVar As String
                        If Trim(Me.Combo3.Text) <> "" Then
                            SqlCategoryVar = Trim(Me.Combo3.Text)
                        Else
                            SqlCategoryVar = "none"
                        End If

                        Dim SqlclearedVar As String
                        If ImgChk1.Visible = True Then
                            SqlclearedVar = "C"
                        Else
                            SqlclearedVar = "none"
                        End If

                        ' First row of a transfer: the amount goes to withdrawal and deposit is
                        ' the literal 0, charged to the Combo5 account.
                        Dim SqlCommand6 As New SQLiteCommand("INSERT INTO " & TableString & " (checkid, Description, withdrawal, deposit, Category, cleared,[Date], payee, accountid) VALUES (@checkidSqlVar,@DescriptionSqlVar,@Text4,0,@CategorySqlVar,@clearedSqlVar,@Text3,@Combo2,@Combo5)", SqlConnection2)
                        SqlCommand6.Parameters.AddWithValue("@checkidSqlVar", SqlChkIdVar)
                        SqlCommand6.Parameters.AddWithValue("@DescriptionSqlVar", SqlDescriptionVar)
                        SqlCommand6.Parameters.AddWithValue("@Text4", CDec(Me.Text4.Text).ToString(System.Globalization.CultureInfo.InvariantCulture))
                        SqlCommand6.Parameters.AddWithValue("@CategorySqlVar", SqlCategoryVar)
                        SqlCommand6.Parameters.AddWithValue("@clearedSqlVar", SqlclearedVar)
                        SqlCommand6.Parameters.AddWithValue("@Text3", CDate(Me.Text3.Text))
                        SqlCommand6.Parameters.AddWithValue("@Combo2", Trim(Me.Combo2.Text))
                        SqlCommand6.Parameters.AddWithValue("@Combo5", Trim(Me.Combo5.Text))
                        SqlCommand6.ExecuteNonQuery()
                        SqlConnection2.Close()

                        ' The second row opens its own connection and uses no transaction, so if
                        ' this insert throws, the withdrawal row written above remains in the
                        ' table.
                        OpenAccounting()

                        Dim SqlConnection3 As New SQLiteConnection(SQLConnectionString)
                        Dim SqlCommand3 As New SQLiteCommand(SqlCommandString, SqlConnection3)
                        SqlConnection3.Open()

                        ' The values are recomputed from the same boxes, so both transfer rows
                        ' carry identical check number, description, category and cleared flag.
                        If Trim(Me.Text2.Text) <> "" Then
                            SqlChkIdVar = Trim(Me.Text2.Text)
                        Else
                            SqlChkIdVar = "none"
                        End If

                        If Trim(Me.Text1.Text) <> "" Then
                            SqlDescriptionVar = Trim(Me.Text1.Text)
                        Else
                            SqlDescriptionVar = "none"
                        End If

                        If Trim(Me.Combo3.Text) <> "" Then
                            SqlCategoryVar = Trim(Me.Combo3.Text)
                        Else
                            SqlCategoryVar = "none"
                        End If

                        If ImgChk1.Visible = True Then
                            SqlclearedVar = "C"
                        Else
                            SqlclearedVar = "none"
                        End If

                        ' The column list puts deposit before withdrawal, so @Text4 fills deposit
                        ' and 0 fills withdrawal; transferring 50 from A to B gives rows
                        ' (withdrawal 50, account A) and (deposit 50, account B).
                        Dim SqlCommand4 As New SQLiteCommand("INSERT INTO " & TableString & " (checkid, Description, deposit, withdrawal, Category, cleared,[Date], payee, accountid) VALUES (@checkidSqlVar,@DescriptionSqlVar,@Text4,0,@CategorySqlVar,@clearedSqlVar,@Text3,@Combo2,@Combo4)", SqlConnection3)
                        SqlCommand4.Parameters.AddWithValue("@checkidSqlVar", SqlChkIdVar)
                        SqlCommand4.Parameters.AddWithValue("@DescriptionSqlVar", SqlDescriptionVar)
                        SqlCommand4.Parameters.AddWithValue("@Text4", CDec(Me.Text4.Text).ToString(System.Globalization.CultureInfo.InvariantCulture))
                        SqlCommand4.Parameters.AddWithValue("@CategorySqlVar", SqlCategoryVar)
                        SqlCommand4.Parameters.AddWithValue("@clearedSqlVar", SqlclearedVar)
                        SqlCommand4.Parameters.AddWithValue("@Text3", CDate(Me.Text3.Text))
                        SqlCommand4.Parameters.AddWithValue("@Combo2", Trim(Me.Combo2.Text))
                        SqlCommand4.Parameters.AddWithValue("@Combo4", Trim(Me.Combo4.Text))
                        SqlCommand4.ExecuteNonQuery()
                        SqlConnection3.Close()

                        clearacc()

                        edit = False
                        Combo1.Enabled = True
                        Combo4.Enabled = True
                        Combo5.Enabled = True
                        Button17.Enabled = True
                        Button18.Enabled = True
                        Button3.Enabled = True
                        Button4.Enabled = True
                        Button7.Enabled = True
                        ImgUnOpt1.Enabled = True
                        ImgUnOpt2.Enabled = True
                        ImgUnOpt3.Enabled = True

                        If ImgOpt1.Visible = True Then
                            ImgUnOpt1_Click(ImgUnOpt1, New System.EventArgs)
                        ElseIf ImgOpt2.Visible = True Then
                            ImgUnOpt2_Click(ImgUnOpt1, New System.EventArgs)
                        Else
                            ImgUnOpt3_Click(ImgUnOpt1, New System.EventArgs)
                        End If
                    Else

                        ' Clears the box and focuses it so the user can type the missing account.
                        ' Nothing was written on this path.
                        MsgBox("Please input a ""Transfer to"" account!", MsgBoxStyle.Critical, "Error")
                        Combo4.Text = ""
                        Combo4.Focus()

                    End If
                Else

                    ' Also reached when neither mode image is visible and Combo5 is blank, since
                    ' that combination is treated as an incomplete transfer.
                    MsgBox("Please input a ""Transfer from"" account!", MsgBoxStyle.Critical, "Error")
                    Combo5.Text = ""
                    Combo5.Focus()

                End If
            Else
                ' Edit of a single withdrawal or deposit. Here the account is taken from whichever
                ' of Combo4 or Combo5 is visible, not from Combo1 as on insert.
                If ImgOpt1.Visible = True Or ImgOpt2.Visible = True Then

                    ' Combo4 and Combo5 are checked in separate If blocks, not ElseIf, so each
                    ' visible combo runs its own test and its own update.
                    If Combo4.Visible = True Then

                        If Trim(Me.Combo4.Text) <> "" Then

                            OpenAccounting()

                            Dim SqlConnection2 As New SQLiteConnection(SQLConnectionString)
                            SqlConnection2.Open()

                            Dim SqlchkidVar As String
                            If Trim(Me.Text2.Text) <> "" Then
                                SqlchkidVar = Trim(Me.Text2.Text)
                            Else
                                SqlchkidVar = "none"
                            End If

                            Dim SqlDescriptionVar As String
                            If Trim(Me.Text1.Text) <> "" Then
                                SqlDescriptionVar = Trim(Me.Text1.Text)
                            Else
                                SqlDescriptionVar = "none"
                            End If

                            Dim SQLwithdrawalVar As String
                            Dim SqlDepositVar As String
                            If ImgOpt1.Visible = True Then
                                SQLwithdrawalVar = CDec(Me.Text4.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)
                                SqlDepositVar = CStr(0)
                            ElseIf ImgOpt2.Visible = True Then
                                SQLwithdrawalVar = CStr(0)
                                SqlDepositVar = CDec(Me.Text4.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)
                            End If

                            Dim SqlCategoryVar As String
                            If Trim(Me.Combo3.Text) <> "" Then
                                SqlCategoryVar = Trim(Me.Combo3.Text)
                            Else
                                SqlCategoryVar = "none"
                            End If

                            Dim SqlclearedVar As String
                            If ImgChk1.Visible = True Then
                                SqlclearedVar = "C"
                            Else
                                SqlclearedVar = "none"
                            End If

                            ' Rewrites every field of the one row whose IdentityColumn equals
                            ' Identity1, including both amount columns, so switching an entry from
                            ' withdrawal to deposit zeroes the old side.
                            Dim SqlCommand5 As New SQLiteCommand("UPDATE " & TableString & " SET checkid = @checkidSqlVar, Description = @DescriptionSqlVar, withdrawal = @withdrawalSqlVar, Category = @CategorySqlVar, cleared = @clearedSqlVar, deposit = @depositSqlVar,[Date] = @Text3, payee = @Combo2, accountid = @Combo4 WHERE IdentityColumn = @Identity1", SqlConnection2)
                            SqlCommand5.Parameters.AddWithValue("@checkidSqlVar", SqlchkidVar)
                            SqlCommand5.Parameters.AddWithValue("@DescriptionSqlVar", SqlDescriptionVar)
                            SqlCommand5.Parameters.AddWithValue("@withdrawalSqlVar", SQLwithdrawalVar)
                            SqlCommand5.Parameters.AddWithValue("@CategorySqlVar", SqlCategoryVar)
                            SqlCommand5.Parameters.AddWithValue("@clearedSqlVar", SqlclearedVar)
                            SqlCommand5.Parameters.AddWithValue("@depositSqlVar", SqlDepositVar)
                            SqlCommand5.Parameters.AddWithValue("@Text3", CDate(Me.Text3.Text))
                            SqlCommand5.Parameters.AddWithValue("@Combo2", Trim(Me.Combo2.Text))
                            SqlCommand5.Parameters.AddWithValue("@Combo4", Trim(Me.Combo4.Text))
                            SqlCommand5.Parameters.AddWithValue("@Identity1", Identity1)
                            SqlCommand5.ExecuteNonQuery()
                            SqlConnection2.Close()

                            clearacc()

                            edit = False
                            Combo1.Enabled = True
                            Combo4.Enabled = True
                            Combo5.Enabled = True
                            Button17.Enabled = True
                            Button18.Enabled = True
                            Button3.Enabled = True
                            Button4.Enabled = True
                            Button7.Enabled = True
                            ImgUnOpt1.Enabled = True
                            ImgUnOpt2.Enabled = True
                            ImgUnOpt3.Enabled = True

                            If ImgOpt1.Visible = True Then
                                ImgUnOpt1_Click(ImgUnOpt1, New System.EventArgs)
                            ElseIf ImgOpt2.Visible = True Then
                                ImgUnOpt2_Click(ImgUnOpt1, New System.EventArgs)
                            Else
                                ImgUnOpt3_Click(ImgUnOpt1, New System.EventArgs)
                            End If
                        Else
                            MsgBox("Please input a ""Transfer to"" account!", MsgBoxStyle.Critical, "Error")
                            Combo4.Text = ""
                            Combo4.Focus()
                        End If

                    End If

                    ' The same update as above, taking the account from Combo5; a blank Combo5
                    ' shows the "Transfer from" message instead.
                    If Combo5.Visible = True Then


                        If Trim(Me.Combo5.Text) <> "" Then

                            OpenAccounting()

                            Dim SqlConnection1 As New SQLiteConnection(SQLConnectionString)
                            SqlConnection1.Open()

                            Dim SqlchkidVar As String
                            If Trim(Me.Text2.Text) <> "" Then
                                SqlchkidVar = Trim(Me.Text2.Text)
                            Else
                                SqlchkidVar = "none"
                            End If

                            Dim SqlDescriptionVar As String
                            If Trim(Me.Text1.Text) <> "" Then
                                SqlDescriptionVar = Trim(Me.Text1.Text)
                            Else
                                SqlDescriptionVar = "none"
                            End If

                            Dim SQLwithdrawalVar As String
                            Dim SqlDepositVar As String
                            If ImgOpt1.Visible = True Then
                                SQLwithdrawalVar = CDec(Me.Text4.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)
                                SqlDepositVar = CStr(0)
                            ElseIf ImgOpt2.Visible = True Then
                                SQLwithdrawalVar = CStr(0)
                                SqlDepositVar = CDec(Me.Text4.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)
                            End If

                            Dim SqlCategoryVar As String
                            If Trim(Me.Combo3.Text) <> "" Then
                                SqlCategoryVar = Trim(Me.Combo3.Text)
                            Else
                                SqlCategoryVar = "none"
                            End If

                            Dim SqlclearedVar As String
                            If ImgChk1.Visible = True Then
                                SqlclearedVar = "C"
                            Else
                                SqlclearedVar = "none"
                            End If

                            Dim SqlCommand5 As New SQLiteCommand("UPDATE " & TableString & " SET checkid = @checkidSqlVar, Description = @DescriptionSqlVar, withdrawal = @withdrawalSqlVar, Category = @CategorySqlVar, cleared = @clearedSqlVar, deposit = @depositSqlVar,[Date] = @Text3, payee = @Combo2, accountid = @Combo5 WHERE IdentityColumn = @Identity1", SqlConnection1)
                            SqlCommand5.Parameters.AddWithValue("@checkidSqlVar", SqlchkidVar)
                            SqlCommand5.Parameters.AddWithValue("@DescriptionSqlVar", SqlDescriptionVar)
                            SqlCommand5.Parameters.AddWithValue("@withdrawalSqlVar", SQLwithdrawalVar)
                            SqlCommand5.Parameters.AddWithValue("@CategorySqlVar", SqlCategoryVar)
                            SqlCommand5.Parameters.AddWithValue("@clearedSqlVar", SqlclearedVar)
                            SqlCommand5.Parameters.AddWithValue("@depositSqlVar", SqlDepositVar)
                            SqlCommand5.Parameters.AddWithValue("@Text3", CDate(Me.Text3.Text))
                            SqlCommand5.Parameters.AddWithValue("@Combo2", Trim(Me.Combo2.Text))
                            SqlCommand5.Parameters.AddWithValue("@Combo5", Trim(Me.Combo5.Text))
                            SqlCommand5.Parameters.AddWithValue("@Identity1", Identity1)
                            SqlCommand5.ExecuteNonQuery()
                            SqlConnection1.Close()

                            clearacc()

                            edit = False
                            Combo1.Enabled = True
                            Combo4.Enabled = True
                            Combo5.Enabled = True
                            Button17.Enabled = True
                            Button18.Enabled = True
                            Button3.Enabled = True
                            Button4.Enabled = True
                            Button7.Enabled = True
                            ImgUnOpt1.Enabled = True
                            ImgUnOpt2.Enabled = True
                            ImgUnOpt3.Enabled = True

                            If ImgOpt1.Visible = True Then
                                ImgUnOpt1_Click(ImgUnOpt1, New System.EventArgs)
                            ElseIf ImgOpt2.Visible = True Then
                                ImgUnOpt2_Click(ImgUnOpt1, New System.EventArgs)
                            Else
                                ImgUnOpt3_Click(ImgUnOpt1, New System.EventArgs)
                            End If

                        Else

                            MsgBox("Please input a ""Transfer from"" account!", MsgBoxStyle.Critical, "Error")
                            Combo5.Text = ""
                            Combo5.Focus()

                        End If
                    End If
                Else
                    ' Edit of a transfer: both accounts must be filled before either row of the
                    ' pair is updated.
                    If Trim(Me.Combo5.Text) <> "" Then

                        If Trim(Me.Combo4.Text) <> "" Then

                            OpenAccounting()

                            Dim SqlConnection12 As New SQLiteConnection(SQLConnectionString)
                            SqlConnection12.Open()

                            Dim SqlchkidVar As String
                            If Trim(Me.Text2.Text) <> "" Then
                                SqlchkidVar = Trim(Me.Text2.Text)
                            Else
                                SqlchkidVar = "none"
                            End If

                            Dim SqlDescriptionVar As String
                            If Trim(Me.Text1.Text) <> "" Then
                                SqlDescriptionVar = Trim(Me.Text1.Text)
                            Else
                                SqlDescriptionVar = "none"
                            End If

                            Dim SqlCategoryVar As String
                            If Trim(Me.Combo3.Text) <> "" Then
                                SqlCategoryVar = Trim(Me.Combo3.Text)
                            Else
                                SqlCategoryVar = "none"
                            End If

                            Dim SqlclearedVar As String
                            If ImgChk1.Visible = True Then
                                SqlclearedVar = "C"
                            Else
                                SqlclearedVar = "none"
                            End If

                            ' Withdrawal side of the pair: the row keyed by Identity1 gets the
                            ' amount in withdrawal, a deposit of 0 and the Combo5 account.
                            Dim SqlCommand5 As New SQLiteCommand("UPDATE " & TableString & " SET checkid = @checkidSqlVar, Description = @DescriptionSqlVar, withdrawal = @Text4, Category = @CategorySqlVar, cleared = @clearedSqlVar, deposit = 0,[Date] = @Text3, payee = @Combo2, accountid = @accountid WHERE IdentityColumn = @Identity", SqlConnection12)
                            SqlCommand5.Parameters.AddWithValue("@checkidSqlVar", SqlchkidVar)
                            SqlCommand5.Parameters.AddWithValue("@DescriptionSqlVar", SqlDescriptionVar)
                            SqlCommand5.Parameters.AddWithValue("@CategorySqlVar", SqlCategoryVar)
                            SqlCommand5.Parameters.AddWithValue("@clearedSqlVar", SqlclearedVar)
                            SqlCommand5.Parameters.AddWithValue("@Text3", CDate(Me.Text3.Text))
                            SqlCommand5.Parameters.AddWithValue("@Combo2", Trim(Me.Combo2.Text))
                            SqlCommand5.Parameters.AddWithValue("@Text4", Me.Text4.Text)
                            SqlCommand5.Parameters.AddWithValue("@accountid", Trim(Me.Combo5.Text))
                            SqlCommand5.Parameters.AddWithValue("@Identity", Identity1)

                            ' Deposit side of the pair: the row keyed by TransferIdentity gets the
                            ' amount in deposit, a withdrawal of 0 and the Combo4 account, so the
                            ' two rows stay mirror images.
                            Dim SqlCommand6 As New SQLiteCommand("UPDATE " & TableString & " SET checkid = @checkidSqlVar, Description = @DescriptionSqlVar, withdrawal = 0, Category = @CategorySqlVar, cleared = @clearedSqlVar, deposit = @Text4,[Date] = @Text3, payee = @Combo2, accountid = @accountid WHERE IdentityColumn = @Identity", SqlConnection12)
                            SqlCommand6.Parameters.AddWithValue("@checkidSqlVar", SqlchkidVar)
                            SqlCommand6.Parameters.AddWithValue("@DescriptionSqlVar", SqlDescriptionVar)
                            SqlCommand6.Parameters.AddWithValue("@CategorySqlVar", SqlCategoryVar)
                            SqlCommand6.Parameters.AddWithValue("@clearedSqlVar", SqlclearedVar)
                            SqlCommand6.Parameters.AddWithValue("@Text3", CDate(Me.Text3.Text))
                            SqlCommand6.Parameters.AddWithValue("@Combo2", Trim(Me.Combo2.Text))
                            SqlCommand6.Parameters.AddWithValue("@Combo4", Trim(Me.Combo4.Text))
                            SqlCommand6.Parameters.AddWithValue("@Text4", Me.Text4.Text)
                            SqlCommand6.Parameters.AddWithValue("@accountid", Trim(Me.Combo4.Text))
                            SqlCommand6.Parameters.AddWithValue("@Identity", TransferIdentity)

                            ' Both updates share one connection and run withdrawal side first,
                            ' without a transaction; if the second throws, the first row keeps its
                            ' new values.
                            SqlCommand5.ExecuteNonQuery()
                            SqlCommand6.ExecuteNonQuery()
                            SqlConnection12.Close()

                            clearacc()

                            edit = False
                            Combo1.Enabled = True
                            Combo4.Enabled = True
                            Combo5.Enabled = True
                            Button17.Enabled = True
                            Button18.Enabled = True
                            Button3.Enabled = True
                            Button4.Enabled = True
                            Button7.Enabled = True
                            ImgUnOpt1.Enabled = True
                            ImgUnOpt2.Enabled = True
                            ImgUnOpt3.Enabled = True

                            If ImgOpt1.Visible = True Then
                                ImgUnOpt1_Click(ImgUnOpt1, New System.EventArgs)
                            ElseIf ImgOpt2.Visible = True Then
                                ImgUnOpt2_Click(ImgUnOpt1, New System.EventArgs)
                            Else
                                ImgUnOpt3_Click(ImgUnOpt1, New System.EventArgs)
                            End If
                        Else
                            MsgBox("Please input a ""Transfer to"" account!", MsgBoxStyle.Critical, "Error")
                            Combo4.Text = ""
                            Combo4.Focus()
                        End If
                    Else
                        MsgBox("Please input a ""Transfer from"" account!", MsgBoxStyle.Critical, "Error")
                        Combo5.Text = ""
                        Combo5.Focus()
                    End If
                End If
            End If
            ' Refreshes the grid whenever validation passed, including the paths that only showed
            ' a missing-account message.
            RefreshGrid()
        Else

            ' The checks are independent Ifs, so one click can show several messages in turn; each
            ' clears its field, and focus ends on the last failing one, e.g. a bad payee and a bad
            ' amount leave focus in Text4.
            If Trim(Me.Combo2.Text) = "" Then
                MsgBox("Please input a valid Payee!", MsgBoxStyle.Critical, "Error")
                Me.Combo2.Text = ""
                Me.Combo2.Focus()
            End If
            If IsDate(Me.Text3.Text) = False Then
                ' A bad date is reported as information, the other errors as critical.
                MsgBox("Please enter a valid date", MsgBoxStyle.Information, "Information")
                Me.Text3.Text = ""
                Me.Text3.Focus()
            End If
            If IsNumeric(Me.Text4.Text) = False Then
                MsgBox("Please input a valid amount!", MsgBoxStyle.Critical, "Error")
                Me.Text4.Text = ""
                Me.Text4.Focus()
            End If
            ' Runs last, so a missing account takes focus over any other failing field; "Choose
            ' Account" is rejected in the same way as blank text.
            If Trim(Me.Combo1.Text) = "Choose Account" Or Trim(Me.Combo1.Text) = "" Then
                MsgBox("Please choose an account or write down a new one!", MsgBoxStyle.Critical, "Error")
                Me.Combo1.Text = ""
                Me.Combo1.Focus()
            End If
        End If


    End Sub

End Class
