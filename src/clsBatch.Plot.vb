''' <summary>
''' clsBatch: the Plot, Export and Zip actions.
''' </summary>
Partial Public Class clsBatch

    Public Sub StartBatchPrint()
        Throw New NotImplementedException("Issue 5: Plot / Export and Zip")
    End Sub

    Public Sub StartBatchExport()
        Throw New NotImplementedException("Issue 5: Plot / Export and Zip")
    End Sub

    Public Sub StartBatchZip()
        Throw New NotImplementedException("Issue 5: Plot / Export and Zip")
    End Sub

End Class
