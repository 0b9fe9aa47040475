Imports Ionic.Zip

''' <summary>Zips drawings with DotNetZip.</summary>
Public Class clsIonicZip

    ''' <summary>Raised after each file is written into the zip: its number (from 1) and its name.</summary>
    Public Event DoneWithFile(ByVal iFileCount As Integer, ByVal sFileName As String)

    ''' <summary>Writes the files, without their folders, into a new zip sZipFile (an existing one
    ''' is replaced).</summary>
    Public Sub ZipFiles(ByVal sFiles As IEnumerable(Of String), ByVal sZipFile As String)
        Using oZip As New ZipFile
            For Each sFile As String In sFiles
                oZip.AddFile(sFile, "")
            Next
            AddHandler oZip.SaveProgress, AddressOf Zip_SaveProgress
            oZip.Save(sZipFile)
        End Using
    End Sub

    Private Sub Zip_SaveProgress(ByVal sender As Object, ByVal e As SaveProgressEventArgs)
        If e.EventType = ZipProgressEventType.Saving_AfterWriteEntry Then RaiseEvent DoneWithFile(e.EntriesSaved, e.CurrentEntry.FileName)
    End Sub

End Class
