' Click handlers on Form13 that fill the shared GeneralGridWindow with invoice lines, plus one
' that toggles a label. Label17 lists taxed items from Tax1ExplainedArray and, if present,
' Tax2ExplainedArray. Label19 lists untaxed items from NonTaxedExplainedArray. Each array holds
' strings indexed as (column, row). Both grid handlers clear and rebuild the same grid, size the
' window to the columns and re-center it, so whichever label was clicked last decides what the
' window shows. Label21 switches Label7 between two captions and draws a rectangle straight onto
' the form.
Imports System.Data.OleDb
Partial Class Form13
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read by Label19 as (column 0..2, row). It must be filled before that click, otherwise UBound
    ''' raises and the handler hides the grid window.
    ''' </summary>
    Dim NonTaxedExplainedArray(,) As String
    Private f As Object

    Private Sub Label17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label17.Click
        On Error GoTo EndProc
        ' The window is shown before it is filled, so the error path must hide it again.
        With GeneralGridWindow
            .Show()
            .Activate()
            .Label3.Text = "All taxed Items:"
            ' Setting ColumnCount resets the shared grid's columns on every click, whichever
            ' listing filled it before.
            .DataGridView1.ColumnCount = 3
            .DataGridView1.ColumnHeadersDefaultCellStyle.Font = New System.Drawing.Font("tahoma", 8)
            .DataGridView1.Font = New System.Drawing.Font("tahoma", 8)
            .DataGridView1.Columns(0).HeaderText = "Invoice Number"
            .DataGridView1.Columns(1).HeaderText = "Line#"
            .DataGridView1.Columns(2).HeaderText = "Item Price"
            Dim t As Integer
            ' Rows are addressed below by the loop index t, which matches the new row's index only
            ' because the grid starts empty here.
            .DataGridView1.Rows.Clear()
            ' The second dimension indexes rows and the first holds the three columns. If this
            ' array is Nothing, UBound raises an error and On Error jumps to EndProc, which hides
            ' the window and shows the error message.
            For t = 0 To UBound(Tax1ExplainedArray, 2)
                .DataGridView1.Rows.Add()
                .DataGridView1.Rows(t).Cells(0).Value = Tax1ExplainedArray(0, t)
                .DataGridView1.Rows(t).Cells(1).Value = Tax1ExplainedArray(1, t)
                .DataGridView1.Rows(t).Cells(2).Value = Tax1ExplainedArray(2, t)
            Next
            If Tax2ExplainedArray IsNot Nothing Then
                For t = 0 To UBound(Tax2ExplainedArray, 2)
                    ' The index returned by Rows.Add is used because these rows follow the Tax1
                    ' rows while t restarts at 0.
                    Dim NewRow As Integer = .DataGridView1.Rows.Add()
                    .DataGridView1.Rows(NewRow).Cells(0).Value = Tax2ExplainedArray(0, t)
                    .DataGridView1.Rows(NewRow).Cells(1).Value = Tax2ExplainedArray(1, t)
                    .DataGridView1.Rows(NewRow).Cells(2).Value = Tax2ExplainedArray(2, t)
                Next
                ' After the loop t equals the Tax2 row count, and adding the Tax1 count gives the
                ' total. For example, Tax1 UBound 4 and Tax2 UBound 2 give 3 + 5 = 8.
                t += UBound(Tax1ExplainedArray, 2) + 1
            End If
            ' Sorting interleaves the two tax arrays by invoice number, comparing the cell text.
            .DataGridView1.Sort(.DataGridView1.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
            .DataGridView1.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DataGridView1.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DataGridView1.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DataGridView1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DataGridView1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DataGridView1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .DataGridView1.RowHeadersVisible = False
            ' Columns are resized before their widths are summed, so the window width follows the
            ' content.
            .DataGridView1.AutoResizeColumns()
            .DataGridView1.ClearSelection()
            Dim TotalColumnsWidth As Double = .DataGridView1.Columns(0).Width + .DataGridView1.Columns(1).Width + .DataGridView1.Columns(2).Width
            ' After the loops, t holds the total number of rows added from both arrays. More
            ' than 14 rows adds 21 px instead of 3. For example, columns of
            ' 100+40+70 give 231, otherwise 213.
            If t > 14 Then
                .DataGridView1.Width = TotalColumnsWidth + 21
            Else
                .DataGridView1.Width = TotalColumnsWidth + 3
            End If
            .Label3.Width = .DataGridView1.Width
            ' The window is 25 px wider than the grid, and the button sits 81 px from its right
            ' edge at a fixed height. For example, a 213 px grid gives a 238 px window and the
            ' button at x = 157.
            .Width = .DataGridView1.Width + 25
            .Button21.Location = New System.Drawing.Point(.Width - 81, 369)
            ' Centering runs last so that it uses the final width.
            Module1.CenterForm(GeneralGridWindow)
        End With
        Exit Sub
' Any failure in the block above lands here: the half-built window is hidden and the runtime error
' text is shown.
EndProc:
        GeneralGridWindow.Hide()
        MsgBox(Err.Description)
    End Sub

    ''' <summary>
    ''' Same layout as Label17 but with a single array and no sort, so rows keep their array order.
    ''' </summary>
    Private Sub Label19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label19.Click
        On Error GoTo EndProc
        With GeneralGridWindow
            .Show()
            .Activate()
            .Label3.Text = "All untaxed Items:"
            .DataGridView1.ColumnCount = 3
            .DataGridView1.ColumnHeadersDefaultCellStyle.Font = New System.Drawing.Font("tahoma", 8)
            .DataGridView1.Font = New System.Drawing.Font("tahoma", 8)
            .DataGridView1.Columns(0).HeaderText = "Invoice Number"
            .DataGridView1.Columns(1).HeaderText = "Line#"
            .DataGridView1.Columns(2).HeaderText = "Item Price"
            Dim t As Integer
            .DataGridView1.Rows.Clear()
            For t = 0 To UBound(NonTaxedExplainedArray, 2)
                .DataGridView1.Rows.Add()
                .DataGridView1.Rows(t).Cells(0).Value = NonTaxedExplainedArray(0, t)
                .DataGridView1.Rows(t).Cells(1).Value = NonTaxedExplainedArray(1, t)
                .DataGridView1.Rows(t).Cells(2).Value = NonTaxedExplainedArray(2, t)
            Next
            .DataGridView1.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DataGridView1.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DataGridView1.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DataGridView1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DataGridView1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DataGridView1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .DataGridView1.RowHeadersVisible = False
            .DataGridView1.AutoResizeColumns()
            .DataGridView1.ClearSelection()
            Dim TotalColumnsWidth As Double = .DataGridView1.Columns(0).Width + .DataGridView1.Columns(1).Width + .DataGridView1.Columns(2).Width
            ' Here t is UBound + 1, the row count. For example, 15 rows give 15 > 14, so 21 px is
            ' added.
            If t > 14 Then
                .DataGridView1.Width = TotalColumnsWidth + 21
            Else
                .DataGridView1.Width = TotalColumnsWidth + 3
            End If
            .Label3.Width = .DataGridView1.Width
            .Width = .DataGridView1.Width + 25
            .Button21.Location = New System.Drawing.Point(.Width - 81, 369)
            Module1.CenterForm(GeneralGridWindow)
        End With
        Exit Sub
EndProc:
        GeneralGridWindow.Hide()
        MsgBox(Err.Description)
    End Sub

    ''' <summary>
    ''' Label7's current caption serves as the toggle state, so each click flips between the two
    ''' branches.
    ''' </summary>
    Private Sub Label21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label21.Click
        If Label7.Text <> "SUM :" Then
            Dim pnBorder1 As New Pen(Color.Red)
            Dim grBorder1 As Graphics = Me.CreateGraphics()
            ' Drawing through CreateGraphics is not kept, so a later repaint of the form erases
            ' this outline.
            grBorder1.DrawRectangle(pnBorder1, New Rectangle(409, 374, 84, 122))
            ' CreateGraphics returns a new Graphics on every call, so it and the pen are disposed
            ' right after the single draw.
            pnBorder1.Dispose() : grBorder1.Dispose()
            Label7.Text = "SUM :"
            Label7.ForeColor = Color.Red
            Label7.TextAlign = ContentAlignment.TopRight
        Else
            ' The same rectangle is redrawn in this colour over the red outline from the other
            ' branch.
            Dim pnBorder1 As New Pen(Drawing.Color.FromArgb(229, 236, 244))
            Dim grBorder1 As Graphics = Me.CreateGraphics()
            grBorder1.DrawRectangle(pnBorder1, New Rectangle(409, 374, 84, 122))
            pnBorder1.Dispose() : grBorder1.Dispose()
            Label7.Text = "Grand Total :"
            Label7.ForeColor = Color.Black
            Label7.TextAlign = ContentAlignment.TopLeft
        End If
    End Sub

End Class
