''' <summary>
''' A hidden AutoCAD session of its own and an ObjectDBX document from it, late bound, for
''' Replace Text.
''' </summary>
Public Class clsObjectDBXLateBind

    Public Document As Object

    Public Sub New(ByVal sExitButtonText As String)
    End Sub

    Public Function IsAutoCADVisible() As String
        Throw New NotImplementedException("Issue 8: Replace Text")
    End Function

    Public Function IsProcessRunning(ByVal sName As String) As Integer
        Throw New NotImplementedException("Issue 8: Replace Text")
    End Function

    Public Function CreateAutoCAD(ByVal iYear As Integer, ByVal bVisible As Boolean) As Boolean
        Throw New NotImplementedException("Issue 8: Replace Text")
    End Function

    Public Function GetObjectDBX(ByVal iYear As Integer) As Boolean
        Throw New NotImplementedException("Issue 8: Replace Text")
    End Function

    Public Function OpenDoc(ByVal sPath As String) As Boolean
        Throw New NotImplementedException("Issue 8: Replace Text")
    End Function

    Public Function SearchReplaceText(ByVal dtResults As DataTable, ByRef iMatches As Long, ByRef nErrNum As Long, _
                                      ByVal sFind() As String, ByVal sReplace() As String, ByVal bCaseSensitive As Boolean, _
                                      ByVal bWholeWord As Boolean, ByVal bTextModel As Boolean, ByVal bTextPaper As Boolean, _
                                      ByVal bTextBlocks As Boolean, ByVal bAttModel As Boolean, ByVal bAttPaper As Boolean, _
                                      ByVal bAddBlockList As Boolean, ByVal bReplace As Boolean) As Boolean
        Throw New NotImplementedException("Issue 8: Replace Text")
    End Function

    Public Function SearchReplaceByHandle(ByVal sHandle As String, ByVal sNewText As String) As Boolean
        Throw New NotImplementedException("Issue 8: Replace Text")
    End Function

    Public Sub Save()
        Throw New NotImplementedException("Issue 8: Replace Text")
    End Sub

    Public Sub CloseAutoCAD()
        Throw New NotImplementedException("Issue 8: Replace Text")
    End Sub

End Class
