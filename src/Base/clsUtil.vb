Namespace Base

    Public Class clsUtil

        ''' <summary>
        ''' The path with a separator at its end; an empty path gives sIfEmpty.
        ''' </summary>
        Public Shared Function Path_FixTrailingSeparator(ByVal sPath As String, Optional ByVal sIfEmpty As String = "") As String
            If String.IsNullOrEmpty(sPath) Then Return sIfEmpty
            If sPath.EndsWith("\") OrElse sPath.EndsWith("/") Then Return sPath
            Return sPath & IO.Path.DirectorySeparatorChar
        End Function

        ''' <summary>The program's folder, with a trailing separator.</summary>
        Public Shared Function GetApplicationDirectoryPath() As String
            Return Path_FixTrailingSeparator(AppDomain.CurrentDomain.BaseDirectory)
        End Function

        ''' <summary>The program's folder in the user's application data; made when missing.</summary>
        Public Shared Function GetUserDataDirectoryPath() As String
            Dim sPath As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), Application.ProductName)
            IO.Directory.CreateDirectory(sPath)
            Return sPath
        End Function

    End Class

    Public Class clsDataSetUtility

        ''' <summary>The grid's rows as a table with the grid's column names.</summary>
        Public Shared Function DgvToDt(ByVal dgv As DataGridView) As DataTable
            Dim dt As New DataTable
            For Each col As DataGridViewColumn In dgv.Columns
                dt.Columns.Add(col.Name)
            Next
            For Each row As DataGridViewRow In dgv.Rows
                If row.IsNewRow Then Continue For
                Dim dr As DataRow = dt.Rows.Add()
                For Each col As DataGridViewColumn In dgv.Columns
                    dr(col.Name) = row.Cells(col.Index).Value
                Next
            Next
            Return dt
        End Function

    End Class

    Public Class FileInfoEx

        Private ReadOnly m_oFileInfo As IO.FileInfo

        Public Sub New(ByVal sPath As String)
            m_oFileInfo = New IO.FileInfo(sPath)
        End Sub

        Public ReadOnly Property FileInfo() As IO.FileInfo
            Get
                Return m_oFileInfo
            End Get
        End Property

    End Class

End Namespace
