''' <summary>Picks one of the workbooks open in Excel; Tag holds it, Nothing on Cancel.</summary>
Public Class frmExcelFileSelection
    Inherits Form

    Public Sub New(ByVal sWorkbookNames() As Object)
        Throw New NotImplementedException("Issue 4: Excel")
    End Sub

End Class
