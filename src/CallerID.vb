Imports System.IO.Ports
Imports System.Threading


Friend Class CallerID

    ''' <summary>
    ''' Holds the clicked row index plus one, so 0 (Nothing) can mean that no row has been picked.
    ''' </summary>
    Private index As Integer 'Data grid index
    Private WithEvents Modem As New SerialPort
    ' Mono raises no DataReceived for a serial port, so the modem is also polled from the UI thread.
    Private WithEvents ModemPoll As New System.Windows.Forms.Timer With {.Interval = 250, .Enabled = True}
    Private Buffer As String 'CID variables 
    Private i As Integer


    'Define the delegate as myDelegate
    Public Delegate Sub myDelegate()

   

    Private Sub CallerID_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'Open the Modem port
        Modem.PortName = Trim(ModemPort)
        Modem.BaudRate = 9600
        Modem.DataBits = 8
        Modem.Parity = Parity.None
        Modem.StopBits = StopBits.One
        ' The port is opened here and closed only by Button1. The AT commands below need it open
        ' and are each ended with CRLF.
        If Modem.IsOpen = False Then Modem.Open()

        'Write the Modem settings
        Modem.Write(Trim(ModemATCommand1) & vbCrLf) 'Timer commands
        Modem.Write(Trim(ModemATCommand2) & vbCrLf) 'Caller ID commands


        'Set the column headers and widths for the DataGrid
        DataGridView1.ColumnHeadersDefaultCellStyle.Font = New Font("tahoma", 8, FontStyle.Regular)
        DataGridView1.Font = New Font("tahoma", 8, FontStyle.Regular)
        DataGridView1.ColumnCount = 5
        DataGridView1.Columns(0).HeaderText = "Date"
        DataGridView1.Columns(1).HeaderText = "Time"
        DataGridView1.Columns(2).HeaderText = "First Name"
        DataGridView1.Columns(3).HeaderText = "Last Name"
        DataGridView1.Columns(4).HeaderText = "Number"
        DataGridView1.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
    End Sub



    Private Sub DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles Modem.DataReceived

        'Update the screen  (must use delegate)
        Try
            ' DataReceived runs on a serial-port worker thread, so the grid and textbox are only
            ' touched through Invoke on the UI thread. Any exception, such as one raised after the
            ' form has closed, is swallowed here.
            txtDataReceived.Invoke(New myDelegate(AddressOf updateTextBox))
        Catch ex As Exception
        End Try
    End Sub


    Private Sub ModemPoll_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ModemPoll.Tick
        If Modem.IsOpen AndAlso Modem.BytesToRead > 0 Then updateTextBox()
    End Sub

    Public Sub updateTextBox()

        'Append the incoming text to the textbox
        With txtDataReceived
            Dim str As String
            ' ReadExisting consumes whatever bytes have arrived so far. A single chunk can hold
            ' several CRLF-separated lines, or only part of a message.
            str = Modem.ReadExisting().ToString

            'Add another line to the buffer
            Buffer = Buffer & str
            ' Only complete lines are parsed; a trailing partial line stays in the buffer.
            Dim lines As String = ""
            Dim lastBreak As Integer = Buffer.LastIndexOf(vbCrLf)
            If lastBreak >= 0 Then
                lines = Buffer.Substring(0, lastBreak)
                Buffer = Buffer.Substring(lastBreak + 2)
            End If

            'Good data?
            If Trim(lines) <> "" Then

                'Write the callerID to the grid
                Dim DataArray() As String
                ' Complete lines are parsed as they arrive, so a NAME line in a later chunk
                ' still reaches the grid.
                DataArray = Split(lines, vbCrLf)

                Dim z As Int16
                Dim str2 As String
                For z = LBound(DataArray) To UBound(DataArray)
                    str2 = Trim(DataArray(z).ToString)
                    If Strings.Left(str2, 5) = "NMBR=" Then
                        ' Strips the five-character key. For example, "NMBR=5551234" gives
                        ' "5551234".
                        AddCIDNumber(Trim(Strings.Right(str2, Len(str2) - 5)))
                    ElseIf Strings.Left(str2, 5) = "NAME=" Then
                        AddCIDName(Trim(Strings.Right(str2, Len(str2) - 5)))
                    End If
                Next

            End If

            .AppendText(str)
            .ScrollToCaret()
        End With
    End Sub

    Private Sub AddCIDNumber(ByVal CIDNumber As String)


        'Use this code to display caller ID
        'Add a date stamp to the outgoing data
        i = DataGridView1.RowCount
        ' The index is captured before Add. Because AllowUserToAddRows is False, there is no
        ' placeholder row and i is the new row.
        DataGridView1.Rows.Add()
        DataGridView1.Rows(i).Cells(0).Value = Today.ToLongDateString
        DataGridView1.Rows(i).Cells(1).Value = TimeOfDay.ToLongTimeString
        DataGridView1.Rows(i).Cells(4).Value = CIDNumber
        DataGridView1.RowHeadersVisible = False
        DataGridView1.AutoResizeColumns()

        'Set the column headers and widths for the DataGrid
        DataGridView1.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        If DataGridView1.Columns.Count > 0 Then
            ' Making the newest row current scrolls it into view. ClearSelection then removes the
            ' highlight.
            DataGridView1.CurrentCell = DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(0)
            DataGridView1.ClearSelection()
        End If
    End Sub

    Private Sub AddCIDName(ByVal CIDName As String)

        'Use this code to display caller ID
        Dim DataArray() As String
        DataArray = Split(CIDName, " ")
        ' Writes into row i, which was set by the latest AddCIDNumber, so the NMBR line must come
        ' before the NAME line. A name without a space goes to Last Name only. The first token goes to Last Name
        ' and the second to First Name, so "SMITH JOHN" becomes First "JOHN", Last "SMITH"; any
        ' further tokens are dropped.
        If UBound(DataArray) >= 1 Then DataGridView1.Rows(i).Cells(2).Value = DataArray(1)
        DataGridView1.Rows(i).Cells(3).Value = DataArray(0)
        DataGridView1.RowHeadersVisible = False
        DataGridView1.AutoResizeColumns()

        'Set the column headers and widths for the DataGrid
        DataGridView1.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        If DataGridView1.Columns.Count > 0 Then
            DataGridView1.CurrentCell = DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(0)
            DataGridView1.ClearSelection()
        End If

        Dim caleridinfo As String
        caleridinfo = "Caller Info:" & vbCrLf & DataGridView1.Rows(i).Cells(2).Value & " " & DataGridView1.Rows(i).Cells(3).Value & vbCrLf & DataGridView1.Rows(i).Cells(4).Value & vbCrLf & "Open Customer Information?"
        Dim dlyes, dluno As String
        dlyes = "Yes"
        dluno = "No"
        ' msgboxYN returns the string "vbYes", not a MsgBoxResult.
        If msgboxYN(caleridinfo, dlyes, dluno, False) = "vbYes" Then
            With Form21

                .Show()
                .Activate()
                .Text1.Text = DataGridView1.Rows(i).Cells(2).Value
                .Text2.Text = DataGridView1.Rows(i).Cells(3).Value
                ' Lookup order is the name first, then the number in Text3, Text5 and Text7. An
                ' empty Text4 after each Leave call is taken as no match. Each tried field is
                ' cleared before the next one so it cannot steer the following lookup. If every
                ' attempt fails, the name and number are put back in Text1 to Text3.
                Call .Text2_Leave(.Text2, New System.EventArgs)
                If Trim(.Text4.Text) = "" Then
                    .Text1.Text = ""
                    .Text2.Text = ""
                    .Text3.Text = DataGridView1.Rows(i).Cells(4).Value
                    Call .Text3_Leave(.Text3, New System.EventArgs)
                    If Trim(.Text4.Text) = "" Then
                        .Text3.Text = ""
                        .Text5.Text = DataGridView1.Rows(i).Cells(4).Value
                        Call .Text5_Leave(.Text5, New System.EventArgs)
                        If Trim(.Text4.Text) = "" Then
                            .Text5.Text = ""
                            .Text7.Text = DataGridView1.Rows(i).Cells(4).Value
                            Call .Text7_Leave(.Text7, New System.EventArgs)
                            If Trim(.Text4.Text) = "" Then
                                .Text7.Text = ""
                                .Text1.Text = DataGridView1.Rows(i).Cells(2).Value
                                .Text2.Text = DataGridView1.Rows(i).Cells(3).Value
                                .Text3.Text = DataGridView1.Rows(i).Cells(4).Value
                            End If
                        End If
                    End If
                End If
            End With
        End If
    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If DataGridView1.RowCount > 0 Then
            index = DataGridView1.CurrentRow.Index + 1
        End If
    End Sub

    Private Sub Button1_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        'This button activates the return button.
        'Button Animation

        Dim TimLow As Single = 0.04F
        Button1.Top = Button1.Top + 1
        Call Pause(TimLow)
        Button1.Top = Button1.Top - 1

        'Close the port
        If Modem.IsOpen = True Then Modem.Close()


        ' The port is closed before the form closes so that the next load can open it again.
        Me.Close()
        Form1.Show()
        Form1.Activate()
    End Sub


    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        'Button Animation

        Dim TimLow As Single = 0.04F
        Button4.Top = Button4.Top + 1
        Call Pause(TimLow)
        Button4.Top = Button4.Top - 1
        'This button activates the select button.
        If index <> Nothing Then
            ' Converts back to a zero-based row for the lookup; the value is restored to the
            ' stored form below.
            index = index - 1
            With Form21
                .Show()
                .Activate()
                .Text1.Text = DataGridView1.Rows(index).Cells(2).Value
                .Text2.Text = DataGridView1.Rows(index).Cells(3).Value
                Call .Text2_Leave(.Text2, New System.EventArgs)
                If Trim(.Text4.Text) = "" Then
                    .Text1.Text = ""
                    .Text2.Text = ""
                    .Text3.Text = DataGridView1.Rows(index).Cells(4).Value
                    Call .Text3_Leave(.Text3, New System.EventArgs)
                    If Trim(.Text4.Text) = "" Then
                        .Text3.Text = ""
                        .Text5.Text = DataGridView1.Rows(index).Cells(4).Value
                        Call .Text5_Leave(.Text5, New System.EventArgs)
                        If Trim(.Text4.Text) = "" Then
                            .Text5.Text = ""
                            .Text7.Text = DataGridView1.Rows(index).Cells(4).Value
                            Call .Text7_Leave(.Text7, New System.EventArgs)
                            If Trim(.Text4.Text) = "" Then
                                .Text7.Text = ""
                                .Text1.Text = DataGridView1.Rows(index).Cells(2).Value
                                .Text2.Text = DataGridView1.Rows(index).Cells(3).Value
                                .Text3.Text = DataGridView1.Rows(index).Cells(4).Value
                            End If
                        End If
                    End If
                End If
            End With
            index = index + 1
        Else
            MsgBox("Please select a Customer Call instance from the CallerID table first!", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
    End Sub

   
End Class
