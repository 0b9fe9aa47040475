Namespace Base

    ''' <summary>Late-bound connection to the running Excel.</summary>
    Public Class clsExcel

        Public Function ConnectToExcel(ByVal b1 As Boolean, ByVal b2 As Boolean, ByVal b3 As Boolean, ByVal b4 As Boolean) As Integer
            Throw New NotImplementedException("Issue 4: Excel")
        End Function

        Public Function GetAllWorkbooks() As Object()
            Throw New NotImplementedException("Issue 4: Excel")
        End Function

        Public Function GetWorkbookAndActiveSheet(ByVal sName As String) As Boolean
            Throw New NotImplementedException("Issue 4: Excel")
        End Function

        Public Function GetSheet(ByVal iSheet As Short, ByVal sName As String) As Boolean
            Throw New NotImplementedException("Issue 4: Excel")
        End Function

        Public Sub ReadColumn(ByVal sColumn As String, ByRef sValues() As String, ByVal iStartRow As Short, ByVal iMax As Integer)
            Throw New NotImplementedException("Issue 4: Excel")
        End Sub

    End Class

End Namespace
