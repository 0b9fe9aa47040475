''' <summary>Writes a grid into a new Excel workbook, late bound.</summary>
Public Class clsDGV_to_XLS

    ''' <summary>The grid into a new workbook, its file paths as hyperlinks.</summary>
    Public Sub WriteDataGridViewToXLS_COM(ByVal dgv As DataGridView)
        WriteToNewWorkbook(dgv, True)
    End Sub

    ''' <summary>The grid into a new workbook as plain text; the second argument only picks this form.</summary>
    Public Sub WriteDataGridViewToXLS_COM(ByVal dgv As DataGridView, ByVal oNoHyperlinks As Object)
        WriteToNewWorkbook(dgv, False)
    End Sub

    ''' <summary>
    ''' Column headers in row 1, the rows below; with bHyperlinks the "Path and File Name" cells
    ''' link to their files. Excel is shown once the workbook is written.
    ''' </summary>
    Private Sub WriteToNewWorkbook(ByVal dgv As DataGridView, ByVal bHyperlinks As Boolean)
        Dim oExcel As Object = CreateObject("Excel.Application")
        Dim oSheet As Object = oExcel.Workbooks.Add().ActiveSheet
        Dim iRow, iCol As Integer
        Dim oValue As Object

        For iCol = 0 To dgv.Columns.Count - 1
            oSheet.Cells(1, iCol + 1).Value = dgv.Columns(iCol).HeaderText
        Next
        For iRow = 0 To dgv.Rows.Count - 1
            For iCol = 0 To dgv.Columns.Count - 1
                oValue = dgv.Rows(iRow).Cells(iCol).Value
                If oValue Is Nothing OrElse IsDBNull(oValue) Then Continue For
                oSheet.Cells(iRow + 2, iCol + 1).Value = oValue
                If bHyperlinks And dgv.Columns(iCol).Name = "Path and File Name" Then
                    oSheet.Hyperlinks.Add(Anchor:=oSheet.Cells(iRow + 2, iCol + 1), Address:=CStr(oValue))
                End If
            Next
        Next
        oExcel.Visible = True
    End Sub

End Class
