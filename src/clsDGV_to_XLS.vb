''' <summary>Writes a grid into a new Excel workbook, late bound.</summary>
Public Class clsDGV_to_XLS

    Public Sub WriteDataGridViewToXLS_COM(ByVal dgv As DataGridView)
        Throw New NotImplementedException("Issue 4: Excel")
    End Sub

    Public Sub WriteDataGridViewToXLS_COM(ByVal dgv As DataGridView, ByVal oNoHyperlinks As Object)
        Throw New NotImplementedException("Issue 4: Excel")
    End Sub

End Class
