Namespace Base

    ''' <summary>
    ''' A grid in a group box with a button that empties it. The grid's events are raised again
    ''' under the control's own names, and files dropped on the grid become one row each.
    ''' </summary>
    Public Class UserDGV
        Inherits UserControl

        Public WithEvents GroupBox1 As New GroupBox
        Public WithEvents DataGridView1 As New DataGridView
        Public WithEvents btnClearList As New Button

        Public Event DataGridView_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Public Event DataGridView_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Public Event DataGridView_SortCompare(ByVal sender As Object, ByVal e As DataGridViewSortCompareEventArgs)

        Public Sub New()
            btnClearList.Text = "Clear List"
            btnClearList.Size = New Size(108, 19)
            btnClearList.FlatStyle = FlatStyle.System
            DataGridView1.Dock = DockStyle.Fill
            GroupBox1.Dock = DockStyle.Fill
            ' Room under the grid for the small Clear List button in the middle and the owner's own
            ' buttons beside it.
            GroupBox1.Padding = New Padding(3, 3, 3, 24)
            GroupBox1.Controls.Add(DataGridView1)
            GroupBox1.Controls.Add(btnClearList)
            Controls.Add(GroupBox1)
        End Sub

        Private Sub GroupBox1_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles GroupBox1.Resize
            btnClearList.Location = New Point((GroupBox1.Width - btnClearList.Width) \ 2, GroupBox1.Height - btnClearList.Height - 3)
        End Sub

        Private Sub btnClearList_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClearList.Click
            If DataGridView1.DataSource IsNot Nothing Then
                DataGridView1.DataSource = Nothing
            Else
                DataGridView1.Rows.Clear()
            End If
        End Sub

        ' Mono's grid keeps its first shown column when columns go (a new or no DataSource) and, scrolled
        ' sideways, then fails to paint; the first cell made current scrolls it back to the left.
        Private Sub DataGridView1_ColumnRemoved(ByVal sender As Object, ByVal e As DataGridViewColumnEventArgs) Handles DataGridView1.ColumnRemoved
            If DataGridView1.ColumnCount > 0 AndAlso DataGridView1.RowCount > 0 Then DataGridView1.CurrentCell = DataGridView1(0, 0)
        End Sub

        Private Sub DataGridView1_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles DataGridView1.DragEnter
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.Copy
        End Sub

        Private Sub DataGridView1_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles DataGridView1.DragDrop
            AddDroppedFiles(CType(e.Data.GetData(DataFormats.FileDrop), String()))
        End Sub

        ''' <summary>Adds one row per dropped file name.</summary>
        Public Sub AddDroppedFiles(ByVal sFiles() As String)
            If sFiles Is Nothing OrElse Not DataGridView1.AllowDrop Then Exit Sub
            For Each sFile As String In sFiles
                DataGridView1.Rows.Add(sFile)
            Next
        End Sub

        Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
            RaiseEvent DataGridView_CellContentClick(sender, e)
        End Sub

        Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
            RaiseEvent DataGridView_CellDoubleClick(sender, e)
        End Sub

        Private Sub DataGridView1_SortCompare(ByVal sender As Object, ByVal e As DataGridViewSortCompareEventArgs) Handles DataGridView1.SortCompare
            RaiseEvent DataGridView_SortCompare(sender, e)
        End Sub

    End Class

End Namespace
