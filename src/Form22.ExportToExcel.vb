Imports System.Runtime.InteropServices
Imports System.Math
Imports Microsoft.Office.Interop.Excel

Partial Class Form22
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' As an Integer this counter covers every row index the grid can hold.
    ''' </summary>
    Private nRowPos As Integer

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim objExcelApp As Object
        Dim strSearchItems As String
        Dim col As DataGridViewColumn
        Dim sRow As DataGridViewRow
        Dim sCell As DataGridViewCell
        Dim i As Integer, strSearchResult, strHeader As String
        Button3.Top = Button3.Top + 1
        Pause(0.04)
        Button3.Top = Button3.Top - 1
        nRowPos = 0
        strHeader = Today
        ' Late binding starts a new Excel instance, and cells are written to the active sheet of
        ' the new workbook.
        objExcelApp = CreateObject("Excel.application")
        objExcelApp.Visible = True
        objExcelApp.Workbooks.Add()
        ''''''''''''''''''''''''''''' Creating the Top Header:  '''''''''''''''''''''''''''''
        objExcelApp.Cells(1, 1).Formula = "Date and time: " ' Name the spreadsheet
        objExcelApp.cells(1, 1).Borders.Value = XlLineStyle.xlContinuous  ' Draw borders
        objExcelApp.Cells(1, 2).Formula = strHeader         ' Name the spreadsheet
        objExcelApp.cells(1, 2).Borders.Value = XlLineStyle.xlContinuous  ' Draw borders
        ''''''''''''''''''''''''''''' Creating the Headers of the columns in row 3
        i = 2
        ' Only visible columns are written, packed from column 2 with no gaps.
        For Each col In DataGridView1.Columns
            If col.Visible = True Then
                ' Set the colors of the header:
                objExcelApp.Cells(3, i).NumberFormat = "@"
                objExcelApp.Cells(3, i).Formula = col.HeaderText    'Header starts in col 2 because col 1 is rezerved for Row Header
                objExcelApp.Cells(3, i).Borders.Value = XlLineStyle.xlContinuous  ' Draw borders
                objExcelApp.Cells(3, i).Interior.ColorIndex = 15
                i = i + 1
            End If
        Next
        ''''''''''''''''''''''''''''' Creating the Rows: '''''''''''''''''''''''''''''
        Do While nRowPos < DataGridView1.Rows.Count
            sRow = DataGridView1.Rows(nRowPos)
            i = 1
            ' A row whose header cell holds no value is written with an empty row name.
            strSearchItems = Convert.ToString(DataGridView1.Rows(nRowPos).HeaderCell.Value)
            ' Grid row 0 lands on sheet row 4, below the date in row 1, a blank row 2 and the
            ' column headers in row 3.
            objExcelApp.cells(nRowPos + 4, i).Formula = strSearchItems ' Row names
            objExcelApp.cells(nRowPos + 4, i).Borders.Value = XlLineStyle.xlContinuous  ' Draw borders
            objExcelApp.cells(nRowPos + 4, i).Borders.Value = XlLineStyle.xlContinuous  ' Draw borders
            objExcelApp.cells(nRowPos + 4, i).Interior.ColorIndex = 15
            i = i + 1
            For Each sCell In sRow.Cells
                If sCell.Visible = True Then
                    If sCell.Value IsNot Nothing AndAlso Not IsDBNull(sCell.Value) Then
                        strSearchResult = sCell.Value.ToString
                        objExcelApp.cells(nRowPos + 4, i).Formula = strSearchResult
                        objExcelApp.cells(nRowPos + 4, i).Borders.Value = XlLineStyle.xlContinuous  ' Draw borders
                        i = i + 1
                    Else
                        strSearchResult = ""
                        objExcelApp.cells(nRowPos + 4, i).Formula = strSearchResult
                        objExcelApp.cells(nRowPos + 4, i).Borders.Value = XlLineStyle.xlContinuous  ' Draw borders
                        i = i + 1
                    End If

                End If
            Next
            nRowPos = nRowPos + 1
        Loop
        ' Sizing runs after all cells are filled, so widths fit the final contents.
        objExcelApp.Columns.EntireColumn.AutoFit()
    End Sub
End Class
