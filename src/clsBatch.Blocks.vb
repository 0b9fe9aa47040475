''' <summary>
''' clsBatch: the Rename Block Definitions, List Block References, Replace Blocks, Arrange Blocks
''' and Insert All Blocks actions.
''' </summary>
Partial Public Class clsBatch

    Public Sub StartBatch_Rename_Block_Definitions()
        Throw New NotImplementedException("Issue 7: block tools")
    End Sub

    Public Sub StartBatch_List_Block_References()
        Throw New NotImplementedException("Issue 7: block tools")
    End Sub

    Public Sub StartBatch_Replace_Blocks()
        Throw New NotImplementedException("Issue 7: block tools")
    End Sub

    Public Sub StartBatch_Arrange_Blocks()
        Throw New NotImplementedException("Issue 7: block tools")
    End Sub

    Public Sub StartBatch_Insert_All_Blocks()
        Throw New NotImplementedException("Issue 7: block tools")
    End Sub

End Class
