''' <summary>Zips drawings with DotNetZip.</summary>
Public Class clsIonicZip

    Public Event DoneWithFile(ByVal iFileCount As Integer, ByVal sFileName As String)

End Class
