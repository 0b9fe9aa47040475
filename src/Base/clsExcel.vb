Namespace Base

    ''' <summary>Late-bound connection to the running Excel.</summary>
    Public Class clsExcel

        Private m_oExcel As Object
        Private m_oWorkbook As Object
        Private m_oSheet As Object

        ''' <summary>
        ''' 1 when connected to the running Excel, 0 when Excel is not running. The four flags are
        ''' part of the callers' call only; the connection takes none of them.
        ''' </summary>
        Public Function ConnectToExcel(ByVal b1 As Boolean, ByVal b2 As Boolean, ByVal b3 As Boolean, ByVal b4 As Boolean) As Integer
            Try
                m_oExcel = GetObject(, "Excel.Application")
            Catch
                Try
                    ' Mono's GetObject finds a class only with an empty path (its (, class) form always fails).
                    m_oExcel = GetObject("", "Excel.Application")
                Catch
                    Return 0
                End Try
            End Try
            Return 1
        End Function

        ''' <summary>The full names of the open workbooks.</summary>
        Public Function GetAllWorkbooks() As Object()
            Dim colNames As New List(Of Object)
            For Each oWorkbook As Object In m_oExcel.Workbooks
                colNames.Add(oWorkbook.FullName)
            Next
            Return colNames.ToArray()
        End Function

        ''' <summary>Takes the open workbook with this name or full name and its active sheet.</summary>
        Public Function GetWorkbookAndActiveSheet(ByVal sName As String) As Boolean
            For Each oWorkbook As Object In m_oExcel.Workbooks
                If oWorkbook.Name = sName Or oWorkbook.FullName = sName Then
                    m_oWorkbook = oWorkbook
                    m_oSheet = oWorkbook.ActiveSheet
                    Return True
                End If
            Next
            Return False
        End Function

        ''' <summary>Takes the sheet named sName, or with sName "" the sheet at position iSheet.</summary>
        Public Function GetSheet(ByVal iSheet As Short, ByVal sName As String) As Boolean
            Try
                If sName = "" Then
                    m_oSheet = m_oWorkbook.Worksheets(iSheet)
                Else
                    m_oSheet = m_oWorkbook.Worksheets(sName)
                End If
            Catch
                Return False
            End Try
            Return True
        End Function

        ''' <summary>
        ''' The cells of a column (letters or a number) from iStartRow down to the first empty one,
        ''' from index 1 of sValues. The callers pass 0 as i4, which the reading takes no account of.
        ''' </summary>
        Public Sub ReadColumn(ByVal sColumn As String, ByRef sValues() As String, ByVal iStartRow As Short, ByVal i4 As Integer)
            Dim oColumn As Object = sColumn
            If IsNumeric(sColumn) Then oColumn = CInt(sColumn)
            Dim sValue As String
            ReDim sValues(0)
            Do
                sValue = CStr(m_oSheet.Cells(iStartRow + UBound(sValues), oColumn).Value)
                If sValue = "" Then Exit Do
                ReDim Preserve sValues(UBound(sValues) + 1)
                sValues(UBound(sValues)) = sValue
            Loop
        End Sub

        ''' <summary>Writes sValue into the cell iColumnOffset columns right of (iRow, sColumn).</summary>
        Public Sub WriteCell(ByVal iRow As Integer, ByVal sColumn As String, ByVal iColumnOffset As Integer, ByVal sValue As String)
            Dim oColumn As Object = sColumn
            If IsNumeric(sColumn) Then oColumn = CInt(sColumn)
            m_oSheet.Cells(iRow, oColumn).Offset(0, iColumnOffset).Value = sValue
        End Sub

    End Class

End Namespace
