Imports System.Drawing.Printing
Imports Ionic.Zip
Imports Base
Imports ToolTipCustom

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The drawings named in the chosen column of the chosen workbook, in one column "Path and File
    ''' Name"; Nothing when nothing can be read, after telling the user why.
    ''' </summary>
    Private Function ReadCellsFromExcelFile() As DataTable
        Dim dtFiles As DataTable
        Dim colNames As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        Dim k As Integer

        If m_cExcel.ConnectToExcel(True, True, True, True) <> 1 Then
            MsgBox("Excel is not running! Open an Excel file and try again.")
            Return Nothing
        End If
        If Not m_cExcel.GetWorkbookAndActiveSheet(txtReadDataFromExcelFile.Text) Then
            MsgBox("Excel file not found! Open the Excel file and try again.")
            Return Nothing
        End If
        If Not m_cExcel.GetSheet(CShort(txtReadSheetNumber.Text), "") Then
            MsgBox("Specified sheet number not found! Check the Excel file and try again.")
            Return Nothing
        End If

        m_cExcel.ReadColumn(txtReadLookUpColumn.Text, sValuesReadFromExcel, CShort(txtReadStartAtRow.Text), 0)
        If UBound(sValuesReadFromExcel) = 0 Then
            MsgBox("No file names found in column " & txtReadLookUpColumn.Text & " from row " & txtReadStartAtRow.Text & "! Check the Excel file and try again.")
            Return Nothing
        End If

        dtFiles = New DataTable
        dtFiles.Columns.Add("Path and File Name", GetType(System.String))
        For k = 1 To UBound(sValuesReadFromExcel)
            ' The values are kept as full names, so MarkCellsInExcelFile finds each row's drawing.
            If optUseFolderLoadList.Checked Then
                sValuesReadFromExcel(k) = Base.clsUtil.Path_FixTrailingSeparator(txtLoadListfromExcel_UseFolder.Text) & sValuesReadFromExcel(k)
            End If
            If optDuplicatesExcelNo.Checked AndAlso Not colNames.Add(sValuesReadFromExcel(k)) Then Continue For
            dtFiles.Rows.Add(New Object() {sValuesReadFromExcel(k)})
        Next k
        Return dtFiles
    End Function

    ''' <summary>Writes each drawing's Status into the sheet beside its name.</summary>
    Private Sub MarkCellsInExcelFile(ByVal dtFiles As DataTable)
        Dim colStatus As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Dim k As Integer

        ' A name listed more than once gets its drawing's last Status in each of its rows.
        For Each drFile As DataRow In dtFiles.Rows
            colStatus(drFile.Item("Path and File Name").ToString) = drFile.Item("Status").ToString
        Next
        For k = 1 To UBound(sValuesReadFromExcel)
            m_cExcel.WriteCell(CInt(txtReadStartAtRow.Text) + k - 1, txtReadLookUpColumn.Text, 1, colStatus(sValuesReadFromExcel(k)))
        Next k
    End Sub

End Class
