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
        ' Picking an item chooses it at once. Cancel (the designer's DialogResult) leaves Tag Nothing.
        ' The dialog ends through DialogResult: under Mono a hidden modal form leaves its owner disabled.
        Tag = ListBox1.Text
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
