Public Class frmDwgFileSelection
    Public bFileAlreadyOpenInAutoCAD As Boolean

    Public Sub New(ByVal dtAllOpenDocumentFullNames As DataTable)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Dim k As Integer

        ' Only the first column of each row is listed. A Nothing table leaves the list empty.
        If dtAllOpenDocumentFullNames IsNot Nothing Then
            For k = 0 To dtAllOpenDocumentFullNames.Rows.Count - 1
                ListBox1.Items.Add(dtAllOpenDocumentFullNames.Rows(k)(0).ToString)
            Next k
        End If

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub frmDwgFileSelection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load replaces the designer captions, so caption text must be changed here.
        Me.Text = "Select a file."
        GroupBox1.Text = "Select a file that is currently open in AutoCAD:"
        GroupBox2.Text = "Select a file that is not open:"
        btnBrowse.Text = "Browse"
        btnCancel.Text = "Cancel"
        Activate()

    End Sub


    Private Sub ListBox1_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedValueChanged
        ' One leading backslash is removed, so "\a.dwg" becomes "a.dwg"; a network path such as
        ' "\\server\a.dwg" is kept whole.
        If Mid(ListBox1.Text, 1, 1) = "\" AndAlso Mid(ListBox1.Text, 2, 1) <> "\" Then
            Tag = Mid(ListBox1.Text, 2)
        Else
            Tag = ListBox1.Text
        End If
        bFileAlreadyOpenInAutoCAD = True
        ' Picking an item selects it at once. DialogResult ends ShowDialog and only hides the form,
        ' so the caller can still read Tag and the flag (Hide() leaves the owner disabled on Mono).
        DialogResult = DialogResult.OK

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' A Tag of Nothing tells the caller that nothing was chosen.
        Tag = Nothing
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "*.dwg|*.dwg|*.dxf|*.dxf|All Files (*.*)|*.*"
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If Mid(OpenFileDialog1.FileName, 1, 1) = "\" AndAlso Mid(OpenFileDialog1.FileName, 2, 1) <> "\" Then
                Tag = Mid(OpenFileDialog1.FileName, 2)
            Else
                Tag = OpenFileDialog1.FileName
            End If
            ' A browsed file is marked as not already open in AutoCAD.
            bFileAlreadyOpenInAutoCAD = False
            DialogResult = DialogResult.OK
        End If
    End Sub

End Class
