' Event handlers for several tabs of the main form: file grids that open, remove and sort entries,
' side panels that expand and collapse, pickers that fill text boxes, and a live bar code preview.
' Pickers follow one pattern: a modal dialog or selection form runs, and its result is copied into
' a text box only on success, so cancelling leaves the old value. Folder results always end with a
' backslash. Excel pickers must connect to Excel before listing workbooks, and the page setup list
' calls SetOrAddActiveDoc before reading plot configurations. The bar code preview and the
' clipboard button share GetBarCodeBitmap, which reports problems in lblBarCodes_Error rather than
' throwing.
Imports Base
Imports ZXing


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "User Drag-And-Drop Data Grid Code"


    Private Sub UserDGV_DragDrop_DataGridView_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles UserDGV_DragDrop.DataGridView_CellContentClick
        ' Header clicks arrive with RowIndex -1 and are ignored; for any other row, the cell text
        ' is started as a process, so a file path opens in its associated program.
        If e.RowIndex > -1 Then
            System.Diagnostics.Process.Start(UserDGV_DragDrop.DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString)
        End If
    End Sub

    Private Sub dgvDragDrop_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles UserDGV_DragDrop.DataGridView_CellDoubleClick
        ' Both indexes must be non-negative, so double-clicks on column headers or row headers
        ' never remove a row.
        If (e.RowIndex >= 0) And (e.ColumnIndex >= 0) Then
            UserDGV_DragDrop.DataGridView1.Rows.Remove(UserDGV_DragDrop.DataGridView1.Rows(e.RowIndex))
        End If
    End Sub

    Private Sub Image1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Image1.Click
        Process.Start("http://www.vendor.example")
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Process.Start("http://www.vendor.example")
    End Sub

    'PURPOSE: SUB TO CAUSE SORTING BY FOLDER PATH AND FILE NAME (NUMERICALLY IF NUMBER-BASED):
    Private Sub dgvDragDrop_SortCompare(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewSortCompareEventArgs) Handles UserDGV_DragDrop.DataGridView_SortCompare
        'SORT BY FOLDER PATH AND FILE NAME (NUMERICALLY IF NUMBER-BASED):
        If String.Compare(System.IO.Path.GetDirectoryName(e.CellValue1.ToString), System.IO.Path.GetDirectoryName(e.CellValue2.ToString)) = 0 Then
            'SORT SETS BY NUMBER IN FILE NAME:
            Dim iFirstNum As Integer = Val(System.IO.Path.GetFileName(e.CellValue1.ToString))
            ' Val reads leading digits and stops at the first other character, so "12b.dwg" gives
            ' 12 and "plan.dwg" gives 0.
            Dim iSecondNum As Integer = Val(System.IO.Path.GetFileName(e.CellValue2.ToString))
            ' A zero means no leading number, so numeric order is used only when both names have
            ' one. With "plan.dwg" and "3.dwg" (0 and 3), no numeric branch applies and the Else
            ' branch compares the full strings.
            If iFirstNum > iSecondNum AndAlso iSecondNum <> 0 Then
                e.SortResult = 1
            ElseIf iSecondNum > iFirstNum AndAlso iFirstNum <> 0 Then
                e.SortResult = -1
            ElseIf (iFirstNum = 0) And (iSecondNum = 0) Then
                'NO NUMBERS WERE FOUND IN THE FILE NAME, SO SORT ALPHABETICALLY:
                e.SortResult = String.Compare(e.CellValue1.ToString, e.CellValue2.ToString)
            Else
                e.SortResult = String.Compare(e.CellValue1.ToString, e.CellValue2.ToString)
            End If
        Else
            ''SORT ALPHABETICALLY:
            e.SortResult = String.Compare(e.CellValue1.ToString, e.CellValue2.ToString)
        End If
        ' Handled must be set, or the grid ignores SortResult and uses its own comparison.
        e.Handled = True

    End Sub

    ''' <summary>
    ''' Uses the same ordering rules as the drag-and-drop grid, applied to the search folders grid.
    ''' </summary>
    Private Sub UserDGV_SearchFolders_DataGridView1_SortCompare(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewSortCompareEventArgs) Handles UserDGV1_SearchFolders.DataGridView_SortCompare
        'SORT BY FOLDER PATH AND FILE NAME (NUMERICALLY IF NUMBER-BASED):
        If String.Compare(System.IO.Path.GetDirectoryName(e.CellValue1.ToString), System.IO.Path.GetDirectoryName(e.CellValue2.ToString)) = 0 Then
            'SORT SETS BY NUMBER IN FILE NAME:
            Dim iFirstNum As Integer = Val(System.IO.Path.GetFileName(e.CellValue1.ToString))
            Dim iSecondNum As Integer = Val(System.IO.Path.GetFileName(e.CellValue2.ToString))
            If iFirstNum > iSecondNum AndAlso iSecondNum <> 0 Then
                e.SortResult = 1
            ElseIf iSecondNum > iFirstNum AndAlso iFirstNum <> 0 Then
                e.SortResult = -1
            ElseIf (iFirstNum = 0) And (iSecondNum = 0) Then
                'NO NUMBERS WERE FOUND IN THE FILE NAME, SO SORT ALPHABETICALLY:
                e.SortResult = String.Compare(e.CellValue1.ToString, e.CellValue2.ToString)
            Else
                e.SortResult = String.Compare(e.CellValue1.ToString, e.CellValue2.ToString)
            End If
        Else
            ''SORT ALPHABETICALLY:
            e.SortResult = String.Compare(e.CellValue1.ToString, e.CellValue2.ToString)
        End If
        e.Handled = True

    End Sub

#End Region

#Region "Hide In User DGVs"

    ''' <summary>
    ''' Clicking the panel or its picture expands a collapsed panel to 465 pixels, and never shrinks
    ''' a panel that is already wider.
    ''' </summary>
    Private Sub TableLayoutPanel1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TableLayoutPanel1.Click, PictureBox1.Click
        If TableLayoutPanel1.Width < 465 Then
            TableLayoutPanel1.Width = 465
        End If
    End Sub

    ''' <summary>
    ''' Collapses the panel to a 22 pixel strip, which the panel's click handler above widens again.
    ''' </summary>
    Private Sub lblHide1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblHide1.Click
        TableLayoutPanel1.Width = 22
    End Sub

    Private Sub TableLayoutPanel2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TableLayoutPanel2.Click, PictureBox2.Click
        If TableLayoutPanel2.Width < 465 Then
            TableLayoutPanel2.Width = 465
        End If
    End Sub

    Private Sub lblHide2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblHide2.Click
        TableLayoutPanel2.Width = 22
    End Sub

    Private Sub TableLayoutPanel3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TableLayoutPanel3.Click, PictureBox3.Click
        If TableLayoutPanel3.Width < 465 Then
            TableLayoutPanel3.Width = 465
        End If
    End Sub

    Private Sub lblHide3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblHide3.Click
        TableLayoutPanel3.Width = 22
    End Sub

    Private Sub TableLayoutPanel4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.Click, TableLayoutPanel4.Click
        If TableLayoutPanel4.Width < 465 Then
            TableLayoutPanel4.Width = 465
        End If
    End Sub

    Private Sub lblHide4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblHide4.Click
        TableLayoutPanel4.Width = 22
    End Sub

#End Region

#Region "Export Multiple Layouts METHOD"

    Private Sub radUseInitialFileLocation_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radUseInitialFileForExport.CheckedChanged
        ' When the initial file's location is used, the custom export folder box and its browse
        ' button are disabled so they cannot be edited.
        If radUseInitialFileForExport.Checked = True Then
            txtExportedFileLocation.Enabled = False
            btnSelectExportedFileLocation.Enabled = False
        Else
            txtExportedFileLocation.Enabled = True
            btnSelectExportedFileLocation.Enabled = True
        End If
    End Sub

    Private Sub btnSelectExportedFileLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectExportedFileLocation.Click
        Dim sTextBoxText As String
        Dim Result As DialogResult
        sTextBoxText = txtExportedFileLocation.Text
        FolderBrowserDialog1.ShowNewFolderButton = True
        ' An empty text box leaves the dialog's previous SelectedPath in place; otherwise the
        ' browser opens at the typed folder.
        If Len(sTextBoxText) <> 0 Then
            FolderBrowserDialog1.SelectedPath = sTextBoxText
        End If
        FolderBrowserDialog1.Description = "Select a Folder"
        Result = FolderBrowserDialog1.ShowDialog()
        If Result = Windows.Forms.DialogResult.OK Then
            sTextBoxText = FolderBrowserDialog1.SelectedPath
            ' Mid with the string's length reads its last character, so "C:\Out" becomes "C:\Out\"
            ' while "D:\" is left as is.
            If Mid(sTextBoxText, Len(sTextBoxText), 1) <> "\" Then sTextBoxText = FolderBrowserDialog1.SelectedPath & "\"
            txtExportedFileLocation.Text = sTextBoxText
        End If

    End Sub

#End Region

#Region "Rename Blocks Within A Block Definition METHOD"

    Private Sub btnRenameBlockDefinitions_SelectXls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRenameBlockDefinitions_SelectXls.Click
        ' Any return value other than 1 is treated as a failed connection, and the picker is not
        ' shown.
        If m_cExcel.ConnectToExcel(True, True, True, True) <> 1 Then
            MsgBox("Excel is not running! Open an Excel file and try again.")
            Exit Sub
        End If
        Dim allOpenExcelWorkbooks As Object() = m_cExcel.GetAllWorkbooks
        Dim objfrmOpenFiles As New frmExcelFileSelection(allOpenExcelWorkbooks)
        objfrmOpenFiles.ShowDialog()

        ' The selection form returns the chosen workbook through Tag; when Tag is Nothing the text
        ' box keeps its old value.
        If objfrmOpenFiles.Tag IsNot Nothing Then txtRenameBlockDefinitions_ExcelFile.Text = objfrmOpenFiles.Tag.ToString
        ' A form shown with ShowDialog is only hidden when it closes, so it is disposed here after
        ' Tag has been read.
        objfrmOpenFiles.Dispose()
        ' Brings the main form back to the front after the modal selection form closes.
        Me.Activate()
    End Sub

#End Region

#Region "Replace Blocks METHOD"

    Private Sub btnReplaceBlocks_SourceDrawing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplaceBlocks_SourceDrawing.Click
        Dim allOpenDrawingsInAutoCAD As DataTable = Nothing
        ' With no batch object the table stays Nothing, and the selection form then shows an empty
        ' list.
        If m_cBatch IsNot Nothing Then allOpenDrawingsInAutoCAD = m_cBatch.GetAllOpenDocumentFullNames
        Dim frmdwgfile As frmDwgFileSelection
        frmdwgfile = New frmDwgFileSelection(allOpenDrawingsInAutoCAD)
        ' With Browse disabled, only a drawing already open in AutoCAD can be picked, and its name
        ' arrives in Tag with a single leading backslash removed.
        frmdwgfile.btnBrowse.Enabled = False
        frmdwgfile.ShowDialog()

        If frmdwgfile.Tag IsNot Nothing Then txtReplaceBlocks_SourceDrawing.Text = frmdwgfile.Tag.ToString
        frmdwgfile.Dispose()
        Me.Activate()
    End Sub

#End Region

#Region "Zip Output METHOD"

    Private Sub btnSelectZipFileLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectZipFileLocation.Click
        Dim sTextBoxText As String
        Dim Result As DialogResult
        sTextBoxText = txtZipFileLocation.Text
        FolderBrowserDialog1.ShowNewFolderButton = True
        If Len(sTextBoxText) = 0 Then
            ' An empty box starts the browser at the active document's folder, which requires
            ' m_cBatch to be set at this point.
            FolderBrowserDialog1.SelectedPath = m_cBatch.GetActiveDocPath & "\"
        Else
            FolderBrowserDialog1.SelectedPath = sTextBoxText
        End If
        FolderBrowserDialog1.Description = "Select a Folder"
        Result = FolderBrowserDialog1.ShowDialog()
        If Result = Windows.Forms.DialogResult.OK Then
            sTextBoxText = FolderBrowserDialog1.SelectedPath
            ' Appends a trailing backslash exactly as the export folder picker does.
            If Mid(sTextBoxText, Len(sTextBoxText), 1) <> "\" Then sTextBoxText = FolderBrowserDialog1.SelectedPath & "\"
            txtZipFileLocation.Text = sTextBoxText
        End If
    End Sub

    Public Sub Event_DoneWithFile(ByVal iFileCount As Integer, ByVal strFileName As String) Handles m_cIonicZip.DoneWithFile

    End Sub

    Private Sub radZipFilesIndividually_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radZipFilesIndividually.CheckedChanged
        ' The single zip file name box is enabled only when files are not zipped individually.
        If radZipFilesIndividually.Checked = True Then
            txtZipFileName.Enabled = False
        Else
            txtZipFileName.Enabled = True
        End If
    End Sub

#End Region

#Region "Replace Text METHOD"

    Private Sub btnReplace_Text__Select_Source_ExcelFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplace_Text__Select_Source_ExcelFile.Click
        ' Same connect-then-pick pattern as the rename blocks picker; the chosen workbook goes
        ' into the replace text source box.
        If m_cExcel.ConnectToExcel(True, True, True, True) <> 1 Then
            MsgBox("Excel is not running! Open an Excel file and try again.")
            Exit Sub
        End If

        Dim allOpenExcelWorkbooks As Object() = m_cExcel.GetAllWorkbooks
        Dim objfrmOpenFiles As New frmExcelFileSelection(allOpenExcelWorkbooks)
        objfrmOpenFiles.ShowDialog()

        If objfrmOpenFiles.Tag IsNot Nothing Then txtReplace_Text__Select_Source_ExcelFile.Text = objfrmOpenFiles.Tag.ToString
        objfrmOpenFiles.Dispose()
        Me.Activate()
    End Sub

    Private Sub radReplace_Text__Replace_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radReplace_Text__Replace.CheckedChanged
        ' Replace mode gets a red background while it is checked and returns to transparent when
        ' another option is chosen.
        If radReplace_Text__Replace.Checked = True Then
            radReplace_Text__Replace.BackColor = Color.Red
        Else
            radReplace_Text__Replace.BackColor = Color.Transparent
        End If
    End Sub

    Private Sub radReplace_Text__1Pair_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radReplace_Text__1Pair.CheckedChanged
        ' Exactly one of the two groups is enabled at a time: the single-pair inputs or the
        ' multiple-pairs inputs.
        If radReplace_Text__1Pair.Checked = True Then
            grpReplace_Text__1Pair.Enabled = True
            grpReplace_Text__Multiple_Pairs.Enabled = False
        Else
            grpReplace_Text__1Pair.Enabled = False
            grpReplace_Text__Multiple_Pairs.Enabled = True
        End If
    End Sub

    Private Sub btnReplace_Text__Select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplace_Text__Select.Click
        ' Every row needs a column named "Sel."; a missing column would make Item throw.
        For Each row As DataGridViewRow In UserDGV1_BatchResults.DataGridView1.Rows
            row.Cells.Item("Sel.").Value = True
        Next row
        ' RefreshEdit makes the cell being edited show the value just written instead of its stale
        ' editor content.
        UserDGV1_BatchResults.DataGridView1.RefreshEdit()
    End Sub

    Private Sub btnReplace_Text__NoneSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplace_Text__NoneSelect.Click
        For Each row As DataGridViewRow In UserDGV1_BatchResults.DataGridView1.Rows
            row.Cells.Item("Sel.").Value = False
        Next row
        UserDGV1_BatchResults.DataGridView1.RefreshEdit()
    End Sub


    Private Sub btnImport_Page_Setup__List_Page_Setups_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport_Page_Setup__List_Page_Setups.Click
        ToolStripStatusLabel1.Text = "Please wait..."
        ToolStripStatusLabel1.ForeColor = Color.White
        ToolStripStatusLabel1.BackColor = Color.Red
        Cursor = Cursors.WaitCursor
        ' DoEvents lets the red status text and wait cursor paint before the long AutoCAD calls
        ' that follow.
        Application.DoEvents()
        ' The active document is registered first, so Get_PlotConfigurations has a document to
        ' read from.
        m_cBatch.SetOrAddActiveDoc()

        UserDGV1_ImportPageSetup.DataGridView1.AllowUserToAddRows = False
        UserDGV1_ImportPageSetup.DataGridView1.AllowUserToDeleteRows = False
        UserDGV1_ImportPageSetup.DataGridView1.DataSource = m_cBatch.Get_PlotConfigurations
        ' When the source has a single column, that column fills the grid width and clicks select
        ' whole rows.
        If UserDGV1_ImportPageSetup.DataGridView1.ColumnCount = 1 Then
            UserDGV1_ImportPageSetup.DataGridView1.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            UserDGV1_ImportPageSetup.DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        End If

        ResetInterface()
    End Sub


#End Region

#Region "Bar Codes Tab"

    Private Sub BarCodes_CopyToClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BarCodes_CopyToClipboard.Click
        ' Nothing comes back when no type is chosen, the text is empty, or encoding failed; the
        ' clipboard is then left unchanged.
        Dim b As Bitmap = GetBarCodeBitmap()
        If b IsNot Nothing Then My.Computer.Clipboard.SetImage(b)
    End Sub

    ''' <summary>
    ''' Runs on both text edits and type changes, so the preview follows either input.
    ''' </summary>
    Private Sub txtBarCodes_Text_to_encode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBarCodes_Text_to_encode.TextChanged, cboBarCodes_Type.SelectedIndexChanged
        If cboBarCodes_Type.Text = "" Then
            lblBarCodes_Error.Text = "Please select a barcode type."
            Exit Sub
        Else
            lblBarCodes_Error.Text = ""
        End If
        Dim b As Bitmap = GetBarCodeBitmap()
        ' The old image is kept and disposed only after the new one is assigned, so the PictureBox
        ' never holds a disposed bitmap.
        Dim oOldImage As Image = picBarCodes.Image
        If b IsNot Nothing Then
            picBarCodes.Image = b
        Else
            picBarCodes.Image = Nothing
        End If
        If oOldImage IsNot Nothing Then oOldImage.Dispose()
    End Sub


    ''' <summary>
    ''' Builds a ZXing writer for the selected format and encodes the text. The writer's bitmap is
    ''' copied into a new Bitmap so the original can be disposed by Using, and the caller owns the
    ''' copy. Empty input returns Nothing with the error label cleared; an encoding error, such as
    ''' text the format cannot hold, puts the exception message in the label and also returns
    ''' Nothing.
    ''' </summary>
    Private Function GetBarCodeBitmap() As Bitmap
        Try
            If cboBarCodes_Type.SelectedValue IsNot Nothing AndAlso txtBarCodes_Text_to_encode.Text <> "" Then
                ' SelectedValue is assigned directly to Format, so the combo box values must be
                ' ZXing BarcodeFormat values.
                Dim writer As BarcodeWriter = New BarcodeWriter() With {.Format = cboBarCodes_Type.SelectedValue}
                Dim result As Bitmap
                Using matrix As Bitmap = writer.Write(txtBarCodes_Text_to_encode.Text)
                    result = New Bitmap(matrix)
                End Using
                lblBarCodes_Error.Text = ""
                GetBarCodeBitmap = result
            Else
                lblBarCodes_Error.Text = ""
                GetBarCodeBitmap = Nothing
            End If
        Catch ex As Exception
            lblBarCodes_Error.Text = ex.Message
            GetBarCodeBitmap = Nothing
        End Try
    End Function


#End Region


End Class
