' Lets the user pick one of seven card-processing options, drawn as seven pairs of checked and
' unchecked images that act as a single-choice group, and then either carries on with the current
' payment or only saves the choice. Load reads the saved CCProcessing value from the setup
' database and shows the matching checkmark. Clicking an unchecked image moves the checkmark to
' it. Button17, Button18 and Button1 each write the selection to the setup table and the global
' CCProcessing when it differs from CCProcessing, then dispose this form. Button17 and Button18
' continue the payment; Button1 opens the chosen processor form in a reduced layout. The "none"
' option instead stores the card's last four digits in the global payment string.
Partial Friend Class ChangeProcessor
    Inherits System.Windows.Forms.Form

    Dim Ticks1 As Integer
    Private Sub ChangeProcessor_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Raises and centers the form before the database read, so it is placed even if the read
        ' takes a moment.
        Me.BringToFront()
        CenterForm(Me)
        ' Every database access in this form calls OpenSetupNT first and only then reads
        ' SQLConnectionString, SqlCommandString and TableString; keep that order when moving or
        ' copying any of these blocks.
        OpenSetupNT()
        Dim sqlconnection1 As New SQLite.SQLiteConnection
        Dim sqlcmd As New SQLite.SQLiteCommand
        Dim reader As SQLite.SQLiteDataReader

        sqlconnection1.ConnectionString = SQLConnectionString
        sqlcmd.CommandText = SqlCommandString
        sqlcmd.Connection = sqlconnection1

        sqlconnection1.Open()
        ' The rows come from the shared SqlCommandString query and must carry a CCProcessing
        ' column, because the reader is indexed by that name; a missing column makes the lookup
        ' raise an exception.
        reader = sqlcmd.ExecuteReader()
        ' Every row is visited, and each matching row resets all seven pairs, so with several rows
        ' the last matching one decides. No rows, or a value equal to none of the seven strings,
        ' leaves the images as the designer set them.
        While reader.Read
            ' The comparisons are exact and case-sensitive: "None" or a value with a trailing
            ' space matches no branch. Each branch shows exactly one ImgChk and the unchecked
            ' image of the other six, which is the state the click handlers also keep.
            If reader("CCProcessing").ToString = "X-Charge" Then
                ImgChk1.Visible = True
                ImgUnChk1.Visible = False
                ImgChk2.Visible = False
                ImgUnChk2.Visible = True
                ImgChk3.Visible = False
                ImgUnChk3.Visible = True
                ImgChk4.Visible = False
                ImgUnChk4.Visible = True
                ImgChk5.Visible = False
                ImgUnChk5.Visible = True
                ImgChk6.Visible = False
                ImgUnChk6.Visible = True
                ImgChk7.Visible = False
                ImgUnChk7.Visible = True
            ElseIf reader("CCProcessing").ToString = "MerchantWARE" Then
                ' The second pair holds the value tested here; the order of these ElseIf tests
                ' does not matter, because each string maps to exactly one pair.
                ImgChk2.Visible = True
                ImgUnChk2.Visible = False
                ImgChk1.Visible = False
                ImgUnChk1.Visible = True
                ImgChk3.Visible = False
                ImgUnChk3.Visible = True
                ImgChk4.Visible = False
                ImgUnChk4.Visible = True
                ImgChk5.Visible = False
                ImgUnChk5.Visible = True
                ImgChk6.Visible = False
                ImgUnChk6.Visible = True
                ImgChk7.Visible = False
                ImgUnChk7.Visible = True
            ElseIf reader("CCProcessing").ToString = "none" Then
                ' Pair 3 stands for "none": card payments are then entered by hand, and the
                ' payment handlers ask only for the card's last four digits.
                ImgChk3.Visible = True
                ImgUnChk3.Visible = False
                ImgChk2.Visible = False
                ImgUnChk2.Visible = True
                ImgChk1.Visible = False
                ImgUnChk1.Visible = True
                ImgChk4.Visible = False
                ImgUnChk4.Visible = True
                ImgChk5.Visible = False
                ImgUnChk5.Visible = True
                ImgChk6.Visible = False
                ImgUnChk6.Visible = True
                ImgChk7.Visible = False
                ImgUnChk7.Visible = True
            ElseIf reader("CCProcessing").ToString = "PCCharge" Then
                ' Pair 4; note the pair numbers do not follow the order of the tests, so match a
                ' string to its image by the ImgChk index set True in its branch.
                ImgChk4.Visible = True
                ImgUnChk4.Visible = False
                ImgChk2.Visible = False
                ImgUnChk2.Visible = True
                ImgChk1.Visible = False
                ImgUnChk1.Visible = True
                ImgChk3.Visible = False
                ImgUnChk3.Visible = True
                ImgChk5.Visible = False
                ImgUnChk5.Visible = True
                ImgChk6.Visible = False
                ImgUnChk6.Visible = True
                ImgChk7.Visible = False
                ImgUnChk7.Visible = True
            ElseIf reader("CCProcessing").ToString = "ChargeItPro" Then
                ' Pair 5 is set here; pairs 6 and 7 follow in the next two branches.
                ImgChk5.Visible = True
                ImgUnChk5.Visible = False
                ImgChk2.Visible = False
                ImgUnChk2.Visible = True
                ImgChk1.Visible = False
                ImgUnChk1.Visible = True
                ImgChk3.Visible = False
                ImgUnChk3.Visible = True
                ImgChk4.Visible = False
                ImgUnChk4.Visible = True
                ImgChk6.Visible = False
                ImgUnChk6.Visible = True
                ImgChk7.Visible = False
                ImgUnChk7.Visible = True
            ElseIf reader("CCProcessing").ToString = "Mercury" Then
                ' Pair 6; its string is a prefix of the one tested next, but since the test is an
                ' equality check the two never collide.
                ImgChk6.Visible = True
                ImgUnChk6.Visible = False
                ImgChk2.Visible = False
                ImgUnChk2.Visible = True
                ImgChk1.Visible = False
                ImgUnChk1.Visible = True
                ImgChk3.Visible = False
                ImgUnChk3.Visible = True
                ImgChk4.Visible = False
                ImgUnChk4.Visible = True
                ImgChk5.Visible = False
                ImgUnChk5.Visible = True
                ImgChk7.Visible = False
                ImgUnChk7.Visible = True
            ElseIf reader("CCProcessing").ToString = "Mercury2" Then
                ' Pair 7, the last option; adding an eighth option would need another branch here
                ' plus matching lines in every click handler and in all three action buttons.
                ImgChk7.Visible = True
                ImgUnChk7.Visible = False
                ImgChk2.Visible = False
                ImgUnChk2.Visible = True
                ImgChk1.Visible = False
                ImgUnChk1.Visible = True
                ImgChk3.Visible = False
                ImgUnChk3.Visible = True
                ImgChk4.Visible = False
                ImgUnChk4.Visible = True
                ImgChk5.Visible = False
                ImgUnChk5.Visible = True
                ImgChk6.Visible = False
                ImgUnChk6.Visible = True
            End If
        End While
        ' Reader closes before its connection; both are local to this handler, so nothing stays
        ' open once Load returns normally.
        reader.Close()
        sqlconnection1.Close()
    End Sub
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        ' Shifts the button down one pixel, waits through Pause(0.04) and moves it back, giving a
        ' pressed look; the other action buttons start the same way.
        Button19.Top = Button19.Top + 1
        Pause(0.04)
        Button19.Top = Button19.Top - 1
        ' Leaves without saving anything. The form is disposed first, yet the remaining lines
        ' still run; MultiPayAmnts is reset to an empty string before Form1 is shown again.
        Me.Dispose()
        MultiPayAmnts = ""
        Form1.Show()
        Form1.Activate()
    End Sub
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Button17.Top = Button17.Top + 1
        Pause(0.04)
        Button17.Top = Button17.Top - 1

        'These next steps are necessary for all updates, except Case 1.
        If CCProcessing = "X-Charge" And ImgChk1.Visible = True Then

        ElseIf CCProcessing = "MerchantWARE" And ImgChk2.Visible = True Then

        ElseIf CCProcessing = "ChargeItPro" And ImgChk5.Visible = True Then

        ElseIf CCProcessing = "PCCharge" And ImgChk4.Visible = True Then

        ElseIf CCProcessing = "Mercury" And ImgChk6.Visible = True Then

        ElseIf CCProcessing = "none" And ImgChk3.Visible = True Then
            'Case 1

        ElseIf CCProcessing = "Mercury2" And ImgChk7.Visible = True Then

        Else

            ' Reached when the checked image differs from the global CCProcessing, or when no
            ' image is checked. Example: CCProcessing is "none" and ImgChk4 is checked, so no
            ' empty branch above matches and the new value is written here.
            OpenSetupNT()
            Dim sqlconnection1 As New SQLite.SQLiteConnection
            Dim sqlcmd As New SQLite.SQLiteCommand
            ' Same setup as in Load; only the connection is used below, and it is closed again
            ' before the final steps.
            sqlconnection1.ConnectionString = SQLConnectionString
            sqlcmd.CommandText = SqlCommandString
            sqlcmd.Connection = sqlconnection1
            sqlconnection1.Open()


            ' Tests run in the order 1, 2, 4, 3, 5, 6, 7; since the click handlers leave only one
            ' ImgChk visible, the order only matters if several were visible at once.
            If ImgChk1.Visible = True Then
                ' The UPDATE has no WHERE clause, so every row of TableString receives the value.
                ' The table name is joined into the SQL text, while the value travels through the
                ' @CCProcessing parameter.
                Dim sqlcmdUpdateBackupPayment As New SQLite.SQLiteCommand("UPDATE " & TableString & " SET CCProcessing = @CCProcessing", sqlconnection1)
                sqlcmdUpdateBackupPayment.Parameters.AddWithValue("@CCProcessing", "X-Charge")
                sqlcmdUpdateBackupPayment.ExecuteNonQuery()
                ' The global is updated after the write succeeds, so pressing again with the same
                ' selection hits an empty branch above and skips the database.
                CCProcessing = "X-Charge"
            ElseIf ImgChk2.Visible = True Then
                Dim sqlcmdUpdateBackupPayment As New SQLite.SQLiteCommand("UPDATE " & TableString & " SET CCProcessing = @CCProcessing", sqlconnection1)
                sqlcmdUpdateBackupPayment.Parameters.AddWithValue("@CCProcessing", "MerchantWARE")
                sqlcmdUpdateBackupPayment.ExecuteNonQuery()
                CCProcessing = "MerchantWARE"
            ElseIf ImgChk4.Visible = True Then
                Dim sqlcmdUpdateBackupPayment As New SQLite.SQLiteCommand("UPDATE " & TableString & " SET CCProcessing = @CCProcessing", sqlconnection1)
                sqlcmdUpdateBackupPayment.Parameters.AddWithValue("@CCProcessing", "PCCharge")
                sqlcmdUpdateBackupPayment.ExecuteNonQuery()
                CCProcessing = "PCCharge"
            ElseIf ImgChk3.Visible = True Then
                Dim sqlcmdUpdateBackupPayment As New SQLite.SQLiteCommand("UPDATE " & TableString & " SET CCProcessing = @CCProcessing", sqlconnection1)
                sqlcmdUpdateBackupPayment.Parameters.AddWithValue("@CCProcessing", "none")
                sqlcmdUpdateBackupPayment.ExecuteNonQuery()
                CCProcessing = "none"
            ElseIf ImgChk5.Visible = True Then
                Dim sqlcmdUpdateBackupPayment As New SQLite.SQLiteCommand("UPDATE " & TableString & " SET CCProcessing = @CCProcessing", sqlconnection1)
                sqlcmdUpdateBackupPayment.Parameters.AddWithValue("@CCProcessing", "ChargeItPro")
                sqlcmdUpdateBackupPayment.ExecuteNonQuery()
                CCProcessing = "ChargeItPro"
            ElseIf ImgChk6.Visible = True Then
                Dim sqlcmdUpdateBackupPayment As New SQLite.SQLiteCommand("UPDATE " & TableString & " SET CCProcessing = @CCProcessing", sqlconnection1)
                sqlcmdUpdateBackupPayment.Parameters.AddWithValue("@CCProcessing", "Mercury")
                sqlcmdUpdateBackupPayment.ExecuteNonQuery()
                CCProcessing = "Mercury"
            ElseIf ImgChk7.Visible = True Then
                Dim sqlcmdUpdateBackupPayment As New SQLite.SQLiteCommand("UPDATE " & TableString & " SET CCProcessing = @CCProcessing", sqlconnection1)
                sqlcmdUpdateBackupPayment.Parameters.AddWithValue("@CCProcessing", "Mercury2")
                sqlcmdUpdateBackupPayment.ExecuteNonQuery()
                CCProcessing = "Mercury2"
            Else
                ' With nothing checked the message appears and the connection is closed, but none
                ' of the final-step branches below matches either, so the handler ends with this
                ' form still open.
                MsgBox("You must select one of the above options first!" + vbNewLine + "Click on one of the check-boxes, to the left, to make a selection.", MsgBoxStyle.Critical, "Error")
            End If
            ' Only the connection opened above is closed; the processor string is now both in the
            ' table and in CCProcessing.
            sqlconnection1.Close()
        End If

        'Final steps ----------------------------------
        If ImgChk3.Visible = True Then 'User selected NONE (will NOT use a processor with this software (handles their card processing in a non-integrated way)
            ' The first 8 characters decide the path. A payment not starting with "Multiple" is a
            ' single card payment and is replaced by "CC:****" plus the typed digits, e.g. "1234"
            ' gives "CC:****1234".
            If Not Strings.Left(payment, 8) = "Multiple" Then
                payment = "CC:" + "****" + inputbox1("Enter the last 4 digits of the charge card: ", "")
                ' CnclChck is read right after inputbox1 returns. When it is True the cancel
                ' message shows, the flag is reset for the next prompt and the handler reaches its
                ' end with the form open; payment has already been rewritten with whatever
                ' inputbox1 returned.
                If CnclChck = True Then
                    MsgBox("Operation Canceled!", MsgBoxStyle.Critical, "Operation Canceled!")
                    CnclChck = False
                Else
                    ' On success this form is disposed and CustomerInfo takes over; Exit Sub
                    ' prevents any of the processor branches below from running.
                    Me.Dispose()
                    CustomerInfo()
                    Exit Sub
                End If
            ElseIf Not Len(payment) > 11 Then
                Dim ccDigits As String = inputbox1("Enter the last 4 digits of the charge card: ", "")
                ' On cancel this path exits straight away and, unlike the single-payment path,
                ' leaves payment unchanged, because the digits go to a local first.
                If CnclChck = True Then
                    MsgBox("Operation Canceled!", MsgBoxStyle.Critical, "Operation Canceled!")
                    CnclChck = False
                    Exit Sub
                End If
                ' No "****" mask is added in the multiple-payment form, and the trailing space
                ' separates this entry from any that follow it.
                payment = "Multiple: " + "CC:" + ccDigits + " "
                ' Exactly one flag is cleared: charge1 if it is set, otherwise charge2 if it is
                ' set, otherwise charge3 is set False whatever its value.
                If charge1 Then
                    charge1 = False
                ElseIf charge2 Then
                    charge2 = False
                Else
                    charge3 = False
                End If
                Me.Dispose()
                ' chargeit runs after this form is disposed and is the last step of this path.
                chargeit()
                Exit Sub
            Else
                Dim ccDigits As String = inputbox1("Enter the last 4 digits of the charge card: ", "")
                If CnclChck = True Then
                    MsgBox("Operation Canceled!", MsgBoxStyle.Critical, "Operation Canceled!")
                    CnclChck = False
                    Exit Sub
                End If
                ' Mid from position 11 for Len minus 10 characters keeps everything after the
                ' 10-character prefix, so the new card entry goes in front. Example: "Multiple:
                ' Cash:20 " (18) keeps "Cash:20 " and becomes "Multiple: CC:1234 Cash:20 ".
                payment = "Multiple: " + "CC:" + ccDigits + " " + Mid(payment, 11, Len(payment) - 10)
                ' Same single flag clearing as in the shorter multiple-payment path above.
                If charge1 Then
                    charge1 = False
                ElseIf charge2 Then
                    charge2 = False
                Else
                    charge3 = False
                End If
                Me.Dispose()
                chargeit()
                Exit Sub
            End If
        ElseIf ImgChk1.Visible = True Then
            ' Each processor branch disposes this form and then shows that processor form modally
            ' with ShowDialog, so this handler only returns once that form closes. Hiding buttons
            ' just before display leaves the rest of that form's layout as it is.
            Me.Dispose()
            ' Four buttons on this form are hidden before it opens; which controls each processor
            ' form has is set on that form, so names such as Button19 mean different things on
            ' each.
            With XCHARGE
                .Button19.Visible = False
                .Button20.Visible = False
                .Button5.Visible = False
                .Button7.Visible = False
                .ShowDialog()
            End With
        ElseIf ImgChk2.Visible = True Then
            ' Only two buttons are hidden on this form, fewer than on the other processor forms.
            Me.Dispose()
            With MerchantWARE
                .Button3.Visible = False '= i
                .Button5.Visible = False '= xo
                .ShowDialog()
            End With
        ElseIf ImgChk4.Visible = True Then
            ' Two buttons are hidden here; the sequence of Dispose, then hide, then ShowDialog
            ' matches the other processor branches.
            Me.Dispose()
            'Case 3
            With PCCharge
                .Button18.Visible = False
                .Button19.Visible = False
                .ShowDialog()
            End With
        ElseIf ImgChk5.Visible = True Then
            ' Same three buttons as on the first processor form, apart from Button7.
            Me.Dispose()
            'Case 3
            With ChargeItPro
                .Button19.Visible = False
                .Button20.Visible = False
                .Button5.Visible = False
                .ShowDialog()
            End With
        ElseIf ImgChk6.Visible = True Then
            ' Four buttons are hidden here, including Button9, which the first processor form does
            ' not hide.
            Me.Dispose()
            'Case 3
            With MercuryPay
                .Button19.Visible = False
                .Button9.Visible = False
                .Button20.Visible = False
                .Button7.Visible = False
                .ShowDialog()
            End With

        ElseIf ImgChk7.Visible = True Then
            ' Like the branch above but Button20 stays visible on this form.
            Me.Dispose()
            With MercuryPay2
                .Button19.Visible = False
                .Button9.Visible = False
                .Button7.Visible = False
                .ShowDialog()
            End With

        End If
    End Sub
    ''' <summary>
    ''' Public, so other code can raise this press as well. It follows Button17 step for step except
    ''' for the extra "Transaction done!" message on the single-payment path.
    ''' </summary>
    Public Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Button18.Top = Button18.Top + 1
        Pause(0.04)
        ' Same one-pixel pressed effect as the other action buttons.
        Button18.Top = Button18.Top - 1

        'These next steps are necessary for all updates, except Case 1.
        If CCProcessing = "X-Charge" And ImgChk1.Visible = True Then

        ElseIf CCProcessing = "MerchantWARE" And ImgChk2.Visible = True Then

        ElseIf CCProcessing = "none" And ImgChk3.Visible = True Then
            'Case 1
        ElseIf CCProcessing = "ChargeItPro" And ImgChk5.Visible = True Then

        ElseIf CCProcessing = "Mercury" And ImgChk6.Visible = True Then

        ElseIf CCProcessing = "PCCharge" And ImgChk4.Visible = True Then

        ElseIf CCProcessing = "Mercury2" And ImgChk7.Visible = True Then

        Else
            ' The empty branches above list the same seven pairings as Button17 in a different
            ' order; the result is the same because each test pairs one string with one image.
            OpenSetupNT()
            Dim sqlconnection1 As New SQLite.SQLiteConnection
            Dim sqlcmd As New SQLite.SQLiteCommand
            sqlconnection1.ConnectionString = SQLConnectionString
            sqlcmd.CommandText = SqlCommandString
            sqlcmd.Connection = sqlconnection1
            sqlconnection1.Open()


            ' Same write as in Button17: all rows of TableString get the selected string, and
            ' CCProcessing follows it.
            If ImgChk1.Visible = True Then
                Dim sqlcmdUpdateBackupPayment As New SQLite.SQLiteCommand("UPDATE " & TableString & " SET CCProcessing = @CCProcessing", sqlconnection1)
                sqlcmdUpdateBackupPayment.Parameters.AddWithValue("@CCProcessing", "X-Charge")
                sqlcmdUpdateBackupPayment.ExecuteNonQuery()
                CCProcessing = "X-Charge"
            ElseIf ImgChk2.Visible = True Then
                Dim sqlcmdUpdateBackupPayment As New SQLite.SQLiteCommand("UPDATE " & TableString & " SET CCProcessing = @CCProcessing", sqlconnection1)
                sqlcmdUpdateBackupPayment.Parameters.AddWithValue("@CCProcessing", "MerchantWARE")
                sqlcmdUpdateBackupPayment.ExecuteNonQuery()
                CCProcessing = "MerchantWARE"
            ElseIf ImgChk4.Visible = True Then
                Dim sqlcmdUpdateBackupPayment As New SQLite.SQLiteCommand("UPDATE " & TableString & " SET CCProcessing = @CCProcessing", sqlconnection1)
                sqlcmdUpdateBackupPayment.Parameters.AddWithValue("@CCProcessing", "PCCharge")
                sqlcmdUpdateBackupPayment.ExecuteNonQuery()
                CCProcessing = "PCCharge"
            ElseIf ImgChk3.Visible = True Then
                Dim sqlcmdUpdateBackupPayment As New SQLite.SQLiteCommand("UPDATE " & TableString & " SET CCProcessing = @CCProcessing", sqlconnection1)
                sqlcmdUpdateBackupPayment.Parameters.AddWithValue("@CCProcessing", "none")
                sqlcmdUpdateBackupPayment.ExecuteNonQuery()
                CCProcessing = "none"
            ElseIf ImgChk5.Visible = True Then
                Dim sqlcmdUpdateBackupPayment As New SQLite.SQLiteCommand("UPDATE " & TableString & " SET CCProcessing = @CCProcessing", sqlconnection1)
                sqlcmdUpdateBackupPayment.Parameters.AddWithValue("@CCProcessing", "ChargeItPro")
                sqlcmdUpdateBackupPayment.ExecuteNonQuery()
                CCProcessing = "ChargeItPro"
            ElseIf ImgChk6.Visible = True Then
                Dim sqlcmdUpdateBackupPayment As New SQLite.SQLiteCommand("UPDATE " & TableString & " SET CCProcessing = @CCProcessing", sqlconnection1)
                sqlcmdUpdateBackupPayment.Parameters.AddWithValue("@CCProcessing", "Mercury")
                sqlcmdUpdateBackupPayment.ExecuteNonQuery()
                CCProcessing = "Mercury"
            ElseIf ImgChk7.Visible = True Then
                Dim sqlcmdUpdateBackupPayment As New SQLite.SQLiteCommand("UPDATE " & TableString & " SET CCProcessing = @CCProcessing", sqlconnection1)
                sqlcmdUpdateBackupPayment.Parameters.AddWithValue("@CCProcessing", "Mercury2")
                sqlcmdUpdateBackupPayment.ExecuteNonQuery()
                CCProcessing = "Mercury2"
            Else
                ' As in Button17, an empty selection shows this message and then matches no
                ' final-step branch, so the form stays open.
                MsgBox("You must select one of the above options first!" + vbNewLine + "Click on one of the check-boxes, to the left, to make a selection.", MsgBoxStyle.Critical, "Error")
            End If
            sqlconnection1.Close()
        End If
        'Final steps ----------------------------------
        If ImgChk3.Visible = True Then 'User selected NONE (will NOT use a processor with this software (handles their card processing in a non-integrated way)
            ' Same three payment paths as Button17: single payment, a multiple payment with at
            ' most one character after its prefix, and a longer multiple payment.
            If Not Strings.Left(payment, 8) = "Multiple" Then
                payment = "CC:" + "****" + inputbox1("Enter the last 4 digits of the charge card: ", "")
                ' On cancel payment already holds "CC:****" plus whatever inputbox1 returned, and
                ' the form stays open.
                If CnclChck = True Then
                    MsgBox("Operation Canceled!", MsgBoxStyle.Critical, "Operation Canceled!")
                    CnclChck = False
                Else
                    Me.Dispose()
                    ' This message appears after the form is disposed and before CustomerInfo; it
                    ' is the only step this handler adds compared to Button17.
                    MsgBox("Transaction done!", MsgBoxStyle.Information, "Thank you!")
                    CustomerInfo()
                    Exit Sub
                End If
            ElseIf Not Len(payment) > 11 Then
                ' The digits are kept in a local so a cancel leaves payment unchanged on this
                ' path.
                Dim ccDigits As String = inputbox1("Enter the last 4 digits of the charge card: ", "")
                If CnclChck = True Then
                    MsgBox("Operation Canceled!", MsgBoxStyle.Critical, "Operation Canceled!")
                    CnclChck = False
                    Exit Sub
                End If
                payment = "Multiple: " + "CC:" + ccDigits + " "
                ' Only the first set flag among charge1 and charge2 is cleared, otherwise charge3
                ' is set False.
                If charge1 Then
                    charge1 = False
                ElseIf charge2 Then
                    charge2 = False
                Else
                    charge3 = False
                End If
                Me.Dispose()
                chargeit()
                Exit Sub
            Else
                Dim ccDigits As String = inputbox1("Enter the last 4 digits of the charge card: ", "")
                If CnclChck = True Then
                    MsgBox("Operation Canceled!", MsgBoxStyle.Critical, "Operation Canceled!")
                    CnclChck = False
                    Exit Sub
                End If
                ' Keeps everything after the 10-character "Multiple: " prefix, as in Button17.
                payment = "Multiple: " + "CC:" + ccDigits + " " + Mid(payment, 11, Len(payment) - 10)
                If charge1 Then
                    charge1 = False
                ElseIf charge2 Then
                    charge2 = False
                Else
                    charge3 = False
                End If
                Me.Dispose()
                chargeit()
                Exit Sub
            End If
        ElseIf ImgChk1.Visible = True Then
            ' From here on the processor branches hide the same buttons as in Button17 and show
            ' each form modally.
            Me.Dispose()
            With XCHARGE
                .Button19.Visible = False
                .Button20.Visible = False
                .Button5.Visible = False
                .Button7.Visible = False
                .ShowDialog()
            End With
        ElseIf ImgChk2.Visible = True Then
            Me.Dispose()
            With MerchantWARE
                .Button3.Visible = False '= i
                .Button5.Visible = False '= xo
                .ShowDialog()
            End With
        ElseIf ImgChk4.Visible = True Then
            Me.Dispose()
            'Case 3
            With PCCharge
                .Button18.Visible = False
                .Button19.Visible = False
                .ShowDialog()
            End With
        ElseIf ImgChk5.Visible = True Then
            Me.Dispose()
            'Case 3
            With ChargeItPro
                .Button19.Visible = False
                .Button20.Visible = False
                .Button5.Visible = False
                .ShowDialog()
            End With
        ElseIf ImgChk6.Visible = True Then
            Me.Dispose()
            'Case 3
            With MercuryPay
                .Button19.Visible = False
                .Button9.Visible = False
                .Button20.Visible = False
                .Button7.Visible = False
                .ShowDialog()
            End With
        ElseIf ImgChk7.Visible = True Then
            ' Last processor branch; if no ImgChk is visible none of these branches runs.
            Me.Dispose()
            'Case 3
            With MercuryPay2
                .Button19.Visible = False
                .Button9.Visible = False
                .Button7.Visible = False
                .ShowDialog()
            End With
        End If
    End Sub
    ''' <summary>
    ''' Clicking an unchecked image selects that option: its pair flips and every other pair is set
    ''' to unchecked. ImgChk3 is cleared only when visible, which ends in the same state. Only
    ''' unchecked images have handlers here, so clicking a checked image changes nothing.
    ''' </summary>
    Private Sub ImgUnChk1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnChk1.Click
        ImgUnChk1.Visible = False
        ImgChk1.Visible = True
        If ImgChk3.Visible = True Then
            ImgChk3.Visible = False
            ImgUnChk3.Visible = True
        End If
        ImgChk2.Visible = False
        ImgUnChk2.Visible = True
        ImgChk4.Visible = False
        ImgUnChk4.Visible = True
        ImgChk5.Visible = False
        ImgUnChk5.Visible = True
        ImgChk6.Visible = False
        ImgUnChk6.Visible = True
        ImgChk7.Visible = False
        ImgUnChk7.Visible = True
        ' Button17 is revealed only while Button1 is hidden; when Button1 is visible, Button17 is
        ' left as it was.
        If Button1.Visible = False Then
            Button17.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Same single-choice update for pair 2; each handler sets all seven pairs, so the group keeps
    ''' exactly one checkmark.
    ''' </summary>
    Private Sub ImgUnChk2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnChk2.Click
        ImgChk2.Visible = True
        ImgUnChk2.Visible = False
        ImgChk1.Visible = False
        ImgUnChk1.Visible = True
        If ImgChk3.Visible = True Then
            ImgChk3.Visible = False
            ImgUnChk3.Visible = True
        End If
        ImgChk4.Visible = False
        ImgUnChk4.Visible = True
        ImgChk5.Visible = False
        ImgUnChk5.Visible = True
        ImgChk6.Visible = False
        ImgUnChk6.Visible = True
        ImgChk7.Visible = False
        ImgUnChk7.Visible = True

        If Button1.Visible = False Then
            Button17.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Selecting "none" clears all six processor pairs without first testing them, unlike the other
    ''' handlers' test of pair 3.
    ''' </summary>
    Public Sub ImgUnChk3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnChk3.Click
        ImgUnChk3.Visible = False
        ImgChk3.Visible = True
        ImgChk1.Visible = False
        ImgUnChk1.Visible = True
        ImgChk2.Visible = False
        ImgUnChk2.Visible = True
        ImgChk4.Visible = False
        ImgUnChk4.Visible = True
        ImgChk5.Visible = False
        ImgUnChk5.Visible = True
        ImgChk6.Visible = False
        ImgUnChk6.Visible = True
        ImgChk7.Visible = False
        ImgUnChk7.Visible = True
        If Button1.Visible = False Then
            Button17.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Pair 4 becomes the only checked option.
    ''' </summary>
    Public Sub ImgUnChk4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnChk4.Click
        ImgUnChk4.Visible = False
        ImgChk4.Visible = True
        ImgChk1.Visible = False
        ImgUnChk1.Visible = True
        ImgChk2.Visible = False
        ImgUnChk2.Visible = True
        If ImgChk3.Visible = True Then
            ImgChk3.Visible = False
            ImgUnChk3.Visible = True
        End If
        ImgChk5.Visible = False
        ImgUnChk5.Visible = True
        ImgChk6.Visible = False
        ImgUnChk6.Visible = True
        ImgChk7.Visible = False
        ImgUnChk7.Visible = True
        If Button1.Visible = False Then
            Button17.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Pair 5 becomes the only checked option.
    ''' </summary>
    Public Sub ImgUnChk5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnChk5.Click
        ImgUnChk5.Visible = False
        ImgChk5.Visible = True
        ImgChk1.Visible = False
        ImgUnChk1.Visible = True
        ImgChk2.Visible = False
        ImgUnChk2.Visible = True
        If ImgChk3.Visible = True Then
            ImgChk3.Visible = False
            ImgUnChk3.Visible = True
        End If
        ImgChk4.Visible = False
        ImgUnChk4.Visible = True
        ImgChk6.Visible = False
        ImgUnChk6.Visible = True
        ImgChk7.Visible = False
        ImgUnChk7.Visible = True
        If Button1.Visible = False Then
            Button17.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Pair 6 becomes the only checked option; the other pairs are reset in a different order, with
    ''' the same result.
    ''' </summary>
    Private Sub ImgUnChk6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnChk6.Click
        ImgUnChk6.Visible = False
        ImgChk6.Visible = True
        If ImgChk3.Visible = True Then
            ImgChk3.Visible = False
            ImgUnChk3.Visible = True
        End If
        ImgChk2.Visible = False
        ImgUnChk2.Visible = True
        ImgChk4.Visible = False
        ImgUnChk4.Visible = True
        ImgChk5.Visible = False
        ImgUnChk5.Visible = True
        ImgChk1.Visible = False
        ImgUnChk1.Visible = True
        ImgChk7.Visible = False
        ImgUnChk7.Visible = True
        If Button1.Visible = False Then
            Button17.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Pair 7 becomes the only checked option.
    ''' </summary>
    Private Sub ImgUnChk7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnChk7.Click
        ImgUnChk7.Visible = False
        ImgChk7.Visible = True
        ImgChk1.Visible = False
        ImgUnChk1.Visible = True
        If ImgChk3.Visible = True Then
            ImgChk3.Visible = False
            ImgUnChk3.Visible = True
        End If
        ImgChk2.Visible = False
        ImgUnChk2.Visible = True
        ImgChk4.Visible = False
        ImgUnChk4.Visible = True
        ImgChk5.Visible = False
        ImgUnChk5.Visible = True
        ImgChk6.Visible = False
        ImgUnChk6.Visible = True
        If Button1.Visible = False Then
            Button17.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Saves the selection like Button17 but charges nothing: "none" just confirms and returns to
    ''' Form1, and each processor form opens with its amount fields and most buttons hidden and one
    ''' button renamed "Main Menu".
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Button1.Top = Button1.Top + 1
        Pause(0.04)
        Button1.Top = Button1.Top - 1

        'These next steps are necessary for all updates, except Case 1.
        If CCProcessing = "X-Charge" And ImgChk1.Visible = True Then

        ElseIf CCProcessing = "MerchantWARE" And ImgChk2.Visible = True Then

        ElseIf CCProcessing = "none" And ImgChk3.Visible = True Then
            'Case 1
        ElseIf CCProcessing = "ChargeItPro" And ImgChk5.Visible = True Then

        ElseIf CCProcessing = "Mercury" And ImgChk6.Visible = True Then

        ElseIf CCProcessing = "PCCharge" And ImgChk4.Visible = True Then

        ElseIf CCProcessing = "Mercury2" And ImgChk7.Visible = True Then

        Else
            ' Same save block as the other two action buttons, including the write to every row of
            ' TableString.
            OpenSetupNT()
            Dim sqlconnection1 As New SQLite.SQLiteConnection
            Dim sqlcmd As New SQLite.SQLiteCommand
            sqlconnection1.ConnectionString = SQLConnectionString
            sqlcmd.CommandText = SqlCommandString
            sqlcmd.Connection = sqlconnection1
            sqlconnection1.Open()


            If ImgChk1.Visible = True Then
                Dim sqlcmdUpdateBackupPayment As New SQLite.SQLiteCommand("UPDATE " & TableString & " SET CCProcessing = @CCProcessing", sqlconnection1)
                sqlcmdUpdateBackupPayment.Parameters.AddWithValue("@CCProcessing", "X-Charge")
                sqlcmdUpdateBackupPayment.ExecuteNonQuery()
                CCProcessing = "X-Charge"
            ElseIf ImgChk2.Visible = True Then
                Dim sqlcmdUpdateBackupPayment As New SQLite.SQLiteCommand("UPDATE " & TableString & " SET CCProcessing = @CCProcessing", sqlconnection1)
                sqlcmdUpdateBackupPayment.Parameters.AddWithValue("@CCProcessing", "MerchantWARE")
                sqlcmdUpdateBackupPayment.ExecuteNonQuery()
                CCProcessing = "MerchantWARE"
            ElseIf ImgChk4.Visible = True Then
                Dim sqlcmdUpdateBackupPayment As New SQLite.SQLiteCommand("UPDATE " & TableString & " SET CCProcessing = @CCProcessing", sqlconnection1)
                sqlcmdUpdateBackupPayment.Parameters.AddWithValue("@CCProcessing", "PCCharge")
                sqlcmdUpdateBackupPayment.ExecuteNonQuery()
                CCProcessing = "PCCharge"
            ElseIf ImgChk3.Visible = True Then
                Dim sqlcmdUpdateBackupPayment As New SQLite.SQLiteCommand("UPDATE " & TableString & " SET CCProcessing = @CCProcessing", sqlconnection1)
                sqlcmdUpdateBackupPayment.Parameters.AddWithValue("@CCProcessing", "none")
                sqlcmdUpdateBackupPayment.ExecuteNonQuery()
                CCProcessing = "none"
            ElseIf ImgChk5.Visible = True Then
                Dim sqlcmdUpdateBackupPayment As New SQLite.SQLiteCommand("UPDATE " & TableString & " SET CCProcessing = @CCProcessing", sqlconnection1)
                sqlcmdUpdateBackupPayment.Parameters.AddWithValue("@CCProcessing", "ChargeItPro")
                sqlcmdUpdateBackupPayment.ExecuteNonQuery()
                CCProcessing = "ChargeItPro"
            ElseIf ImgChk6.Visible = True Then
                Dim sqlcmdUpdateBackupPayment As New SQLite.SQLiteCommand("UPDATE " & TableString & " SET CCProcessing = @CCProcessing", sqlconnection1)
                sqlcmdUpdateBackupPayment.Parameters.AddWithValue("@CCProcessing", "Mercury")
                sqlcmdUpdateBackupPayment.ExecuteNonQuery()
                CCProcessing = "Mercury"
            ElseIf ImgChk7.Visible = True Then
                Dim sqlcmdUpdateBackupPayment As New SQLite.SQLiteCommand("UPDATE " & TableString & " SET CCProcessing = @CCProcessing", sqlconnection1)
                sqlcmdUpdateBackupPayment.Parameters.AddWithValue("@CCProcessing", "Mercury2")
                sqlcmdUpdateBackupPayment.ExecuteNonQuery()
                CCProcessing = "Mercury2"
            Else
                ' Empty selection: message, then no final branch matches and the form stays open.
                MsgBox("You must select one of the above options first!" + vbNewLine + "Click on one of the check-boxes, to the left, to make a selection.", MsgBoxStyle.Critical, "Error")
            End If
            sqlconnection1.Close()
        End If

        'Final steps ----------------------------------
        If ImgChk3.Visible = True Then 'User selected NONE (will NOT use a processor with this software (handles their card processing in a non-integrated way)
            ' The message is shown before Dispose, so this form is still on screen while it is
            ' read; afterwards Form1 is shown and activated.
            MsgBox("Your selection was saved.", MsgBoxStyle.Information, "Operation completed")
            Me.Dispose()
            Form1.Show()
            Form1.Activate()
        ElseIf ImgChk1.Visible = True Then
            ' Amount fields, their labels and most buttons are hidden; Button22 is renamed "Main
            ' Menu" and kept.
            Me.Dispose()
            With XCHARGE
                .TextAmount.Visible = False
                .Text3.Visible = False 'This is not working in X-Charge's Load event.
                .Text2.Visible = False
                .LabelAmount.Visible = False
                .Label5.Visible = False
                .Label2.Visible = False
                .Button17.Visible = False
                .Button10.Visible = False
                .Button18.Visible = False
                .Button19.Visible = False
                .Button20.Visible = False
                .Button21.Visible = False
                .Button5.Visible = False
                .Button7.Visible = False
                .Button8.Visible = False
                .Button6.Visible = False
                .Button4.Visible = False
                .Button22.Text = "Main Menu"
                .ShowDialog()
            End With
        ElseIf ImgChk2.Visible = True Then
            Me.Dispose()
            ' Amount label, amount box and most buttons are hidden here, and Button18 rather than
            ' Button22 becomes "Main Menu".
            With MerchantWARE
                .Button3.Visible = False '= i
                .Button5.Visible = False '= xo
                .Button17.Visible = False
                .Button19.Visible = False
                .Button10.Visible = False
                .LabelAmount.Visible = False '- TextAmount puts $0 back 
                .Label5.Visible = False
                .TextAmount.Visible = False
                .Text3.Visible = False
                .Button6.Visible = False
                .Button4.Visible = False
                .Button18.Text = "Main Menu"
                .ShowDialog()
            End With
        ElseIf ImgChk4.Visible = True Then
            Me.Dispose()
            'Case 3
            With PCCharge
                .Button18.Visible = False
                .Button19.Visible = False
                .Button17.Visible = False
                .Button21.Visible = False
                .grpDataUS.Visible = False
                .Button22.Text = "Main Menu"
                .ShowDialog()
            End With
        ElseIf ImgChk5.Visible = True Then
            Me.Dispose()
            'Case 3
            With ChargeItPro
                .Button17.Visible = False
                .Button18.Visible = False
                .Button19.Visible = False
                .Button20.Visible = False
                .Button21.Visible = False
                .Button5.Visible = False
                .TextAmount.Visible = False
                .Text3.Visible = False
                .Text2.Visible = False
                .LabelAmount.Visible = False
                .Label5.Visible = False
                .Label2.Visible = False
                .Button8.Visible = False
                .Button9.Visible = False
                .Button10.Visible = False
                .Button22.Text = "Main Menu"
                .ShowDialog()
            End With
        ElseIf ImgChk6.Visible = True Then
            Me.Dispose()
            'Case 3
            With MercuryPay
                .TextAmount.Visible = False
                .Text3.Visible = False
                .Text2.Visible = False
                .LabelAmount.Visible = False
                .Label5.Visible = False
                .Label2.Visible = False
                .Button17.Visible = False
                .Button18.Visible = False
                .Button19.Visible = False
                .Button9.Visible = False
                .Button20.Visible = False
                .Button7.Visible = False
                .Button8.Visible = False
                .Button6.Visible = False
                .Button1.Visible = False
                .Button4.Visible = False
                .Button22.Text = "Main Menu"
                .ShowDialog()
            End With

        ElseIf ImgChk7.Visible = True Then
            Me.Dispose()
            'Case 3
            With MercuryPay2
                .Button17.Visible = False
                .Button13.Visible = False
                .Button2.Visible = False
                .Button19.Visible = False
                .Button9.Visible = False
                .Button8.Visible = False
                .Button21.Visible = False
                .Button1.Visible = False
                .Button7.Visible = False
                .Button6.Visible = False
                .Button4.Visible = False
                .TextAmount.Visible = False
                .TextBox1.Visible = False
                .Text2.Visible = False
                .LabelAmount.Visible = False
                .Label5.Visible = False
                .Label8.Visible = False
                .Button22.Text = "Main Menu"
                .ShowDialog()
            End With

        End If


    End Sub
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Opens a web page in the default browser through Process.Start; LinkLabel6 opens the same
        ' page.
        Process.Start("https://www.posvendor.example/openedgecallbackform")
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Opens the same page as LinkLabel5.
        Process.Start("https://www.posvendor.example/chargeitprocallbackform")
    End Sub
    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        ' Opens the same page as LinkLabel7.
        Process.Start("https://www.posvendor.example/tsyscallbackform")
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        ' Opens a web page through Process.Start; no other link label here opens this page.
        Process.Start(" https://www.posvendor.example/processing-promo")
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        ' Same page as LinkLabel2.
        Process.Start("https://www.posvendor.example/chargeitprocallbackform")
    End Sub

    Private Sub LinkLabel6_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        ' Same page as LinkLabel1.
        Process.Start("https://www.posvendor.example/openedgecallbackform")
    End Sub

    Private Sub LinkLabel7_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked
        ' Same page as LinkLabel3.
        Process.Start("https://www.posvendor.example/tsyscallbackform")
    End Sub
End Class
