Public Class frmExcelFileSelection

    Public Sub New(ByVal sWorkbookNames() As Object)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' A Nothing array leaves the list empty.
        If sWorkbookNames IsNot Nothing Then
            ListBox1.Items.AddRange(sWorkbookNames)
        End If
    End Sub

    Private Sub ListBox1_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedValueChanged
        ' Picking an item chooses it at once; the form hides so the caller can read Tag.
        Tag = ListBox1.Text
        Hide()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' A Tag of Nothing tells the caller that nothing was chosen.
        Tag = Nothing
        Hide()
    End Sub

End Class
