' Runs the text find-and-replace batch over the chosen drawings, and handles the form's shared
' interface work: enabling options by tab, picking files and folders, exporting grids to Excel,
' and exit or cancel. StartBatch_ReplaceText fills a results table that the Batch Results grid
' shows. StartBatch_ReplaceText_ProcessFilesFromGrid later reads the selected rows of that grid
' back and applies each replacement by entity handle. Long loops call DoEvents and stop once
' btnExit.Text reads "Exit", which ResetInterface sets when Cancel is clicked, so the button must
' read "Cancel" before such a loop starts or it returns at its first check. Drawings are opened
' and saved through m_oDBX, and when not cancelled both replace methods end by opening wa.dwg from
' the program folder.
Option Strict On

Imports System.IO
Imports Base
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Management

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "    Search And Replace Text "
    ''' <summary>
    ''' Builds result rows in dtResults, which shares dtFiles' columns and is bound to the Batch
    ''' Results grid while it fills. Each file yields either a failure row or a "No text match" row;
    ''' matches go to SearchReplaceText. Returns True on every path, including cancel. iMatches and
    ''' nErrNum are handed to the callee and not read afterwards. With the Replace radio off nothing
    ''' is saved, so the grid works as a preview; with it on, each drawing with a match is saved
    ''' right after its search.
    ''' </summary>
    Public Function StartBatch_ReplaceText(ByRef sFindTexts As String(), sReplaceTexts As String()) As Boolean
        Dim nErrNum As Long
        Dim bAddListofModelSpaceBlocks As Boolean = False

        Dim dtResults As DataTable
        ' Only Sel. is checked, so the five result columns are added together on the first run and
        ' reused later. Status is reset to "Pending." each run so a failure text from an earlier
        ' run cannot make a file skip.
        If m_cBatch.dtFiles.Columns.Contains("Sel.") = False Then
            m_cBatch.dtFiles.Columns.Add("Sel.", GetType(Boolean))
            m_cBatch.dtFiles.Columns.Add("Old Text", GetType(String))
            m_cBatch.dtFiles.Columns.Add("New Text", GetType(String))
            m_cBatch.dtFiles.Columns.Add("Layer Name", GetType(String))
            m_cBatch.dtFiles.Columns.Add("Handle", GetType(String))
        End If
        For Each drFiles As DataRow In m_cBatch.dtFiles.Rows
            drFiles.Item("Status") = "Pending."
        Next
        ' Clone copies the schema only, so dtResults starts empty but with the same columns, which
        ' lets rows be written by column name.
        dtResults = m_cBatch.dtFiles.Clone
        System.Windows.Forms.Application.DoEvents()
        m_cBatch.SetUserDGV1_BatchResults(Me.UserDGV1_BatchResults.DataGridView1)
        Me.UserDGV1_BatchResults.DataGridView1.DataSource = dtResults
        Me.UserDGV1_BatchResults.DataGridView1.Columns("Sel.").Width = 25

        For i As Integer = 0 To m_cBatch.dtFiles.Rows.Count - 1
            Application.DoEvents()
            If Me.btnExit.Text = "Exit" Then
                Return True
            End If
            ' For the Active Drawing and All Open Drawings tabs no file is opened here; those rows
            ' keep Status "Pending." and go straight to the search.
            If Not (Me.tabFileSelection.SelectedTab.Text = "Active Drawing" Or Me.tabFileSelection.SelectedTab.Text = "All Open Drawings") Then
                If (File.Exists(m_cBatch.dtFiles.Rows(i).Item("Path and File Name").ToString)) Then
                    ' A successful open leaves Status at "Opening...", which the check below
                    ' treats as ready for searching.
                    m_cBatch.dtFiles.Rows(i).Item("Status") = "Opening..."
                    Application.DoEvents()
                    If Not (m_oDBX.OpenDoc(m_cBatch.dtFiles.Rows(i).Item("Path and File Name").ToString)) Then
                        With dtResults.Rows.Add
                            .Item("Path and File Name") = m_cBatch.dtFiles.Rows(i).Item("Path and File Name").ToString
                            .Item("Status") = "Cannot open file."
                            m_cBatch.dtFiles.Rows(i).Item("Status") = "Cannot open file."
                            .Item("Date") = Now
                        End With
                    End If
                Else
                    With dtResults.Rows.Add
                        .Item("Path and File Name") = m_cBatch.dtFiles.Rows(i).Item("Path and File Name").ToString
                        .Item("Status") = "File not found."
                        m_cBatch.dtFiles.Rows(i).Item("Status") = "File not found."
                        .Item("Date") = Now()
                    End With
                End If
            End If
            ' Only the two failure texts set above stop a file; any other Status, including
            ' "Pending." and "Opening...", lets the search run.
            If (Not (m_cBatch.dtFiles.Rows(i).Item("Status").ToString = "File not found.") And
                Not (m_cBatch.dtFiles.Rows(i).Item("Status").ToString = "Cannot open file.")) Then
                'start processing a file
                Dim iMatches As Long
                ' The last argument makes the call replace instead of only search, and the same
                ' radio decides below whether the drawing is saved; bAddListofModelSpaceBlocks is
                ' always False here.
                If m_oDBX.SearchReplaceText(dtResults,
                                iMatches, 'return number of matches for this file
                                nErrNum,
                                sFindTexts,
                                sReplaceTexts,
                                chkCaseSensitive.Checked,
                                chkWholeWord.Checked,
                                chkTextModelSpace.Checked,
                                chkTextPaperSpace.Checked,
                                chkTextBlockDefinitions.Checked,
                                chkAttributesModelSpace.Checked,
                                chkAttributesPaperSpace.Checked,
                                bAddListofModelSpaceBlocks,
                                Me.radReplace_Text__Replace.Checked) Then
                    If (Me.radReplace_Text__Replace.Checked = True) Then
                        m_oDBX.Save()
                    End If
                Else
                    ' Values go in by position, not by name, so the eight entries assume dtFiles
                    ' held path, status and date as its first three columns before the five
                    ' columns added above.
                    dtResults.Rows.Add(New Object() {m_cBatch.dtFiles.Rows(i).Item("Path and File Name").ToString,
                                                     "No text match",
                                                     Now,
                                                     False, "", "", "", 0})

                End If
            End If

        Next
        ' Reached only when the loop completes, so m_oDBX ends holding wa.dwg instead of the last
        ' processed drawing; a cancel returns earlier and skips this.
        m_oDBX.OpenDoc(My.Application.Info.DirectoryPath & "\wa.dwg")
        Return True
    End Function

    ''' <summary>
    ''' Writes the New Text of each selected Batch Results row to the entity with that row's Handle,
    ''' then records the outcome in the row's Status. Returns False and does nothing when the grid
    ''' has no Sel. column, that is, before StartBatch_ReplaceText has bound its results; otherwise
    ''' it returns True, also on cancel. It does not enable the interface again itself.
    ''' </summary>
    Private Function StartBatch_ReplaceText_ProcessFilesFromGrid() As Boolean
        If (Me.UserDGV1_BatchResults.DataGridView1.Columns.Contains("Sel.") = True) Then

            Dim sOpenedFile As String = ""
            Me.ToolStripStatusLabel1.Text = "Please wait. Searching!"
            Me.ToolStripStatusLabel1.ForeColor = Color.White
            Me.ToolStripStatusLabel1.BackColor = Color.Red
            Me.Activate()

            Me.DisableInterface()
            Me.btnExit.Enabled = True
            Me.btnExit.Text = "Cancel"

            For Each dRow As DataGridViewRow In Me.UserDGV1_BatchResults.DataGridView1.Rows

                ' Rows with an empty Sel. or Handle cell, such as the file failure rows, are
                ' marked "No change" and never open a drawing.
                If Not ((dRow.Cells("Sel.").Value Is System.DBNull.Value) Or (dRow.Cells("Handle").Value Is System.DBNull.Value)) Then
                    If CBool(dRow.Cells("Sel.").Value) = True Then
                        Application.DoEvents()
                        If Me.btnExit.Text = "Exit" Then
                            Return True
                        End If
                        ' sOpenedFile tracks the drawing now open, so only consecutive rows of the
                        ' same file reuse it; rows of files A, B, A open A twice.
                        If sOpenedFile <> CStr(dRow.Cells("Path and File Name").Value) Then
                            sOpenedFile = CStr(dRow.Cells("Path and File Name").Value)
                            If m_oDBX.OpenDoc(CStr(dRow.Cells("Path and File Name").Value)) Then
                                If (m_oDBX.SearchReplaceByHandle(CStr(dRow.Cells("Handle").Value), CStr(dRow.Cells("New Text").Value))) Then
                                    dRow.Cells("Status").Value = "Replaced"
                                Else
                                    dRow.Cells("Status").Value = "Text not found"
                                End If
                            Else
                                dRow.Cells("Status").Value = "Cannot open file"
                                ' The next row of this file tries to open it again, so its handle
                                ' never reaches the drawing opened before.
                                sOpenedFile = ""
                            End If
                        Else
                            If (m_oDBX.SearchReplaceByHandle(CStr(dRow.Cells("Handle").Value), CStr(dRow.Cells("New Text").Value))) Then
                                dRow.Cells("Status").Value = "Replaced"
                            Else
                                dRow.Cells("Status").Value = "Text not found"
                            End If
                        End If
                        ' Runs after every selected row, whatever its outcome, so each replacement
                        ' is saved before the next row is handled.
                        m_oDBX.Save()
                    Else
                        dRow.Cells("Status").Value = "No change"
                    End If
                Else
                    dRow.Cells("Status").Value = "No change"
                End If
            Next
            Me.Refresh()
            ' Only after all rows; a cancel returns at the check above and leaves the last drawing
            ' open in m_oDBX.
            m_oDBX.OpenDoc(My.Application.Info.DirectoryPath & "\wa.dwg")
            Return True
        End If
        Return False
    End Function

#End Region

    ''' <summary>
    ''' Restores the idle status bar and cursor, then sets btnExit.Text to "Exit", the value every
    ''' batch and search loop here polls, so calling this during a run stops it at that loop's next
    ''' check.
    ''' </summary>
    Private Sub ResetInterface()
        Me.ToolStripStatusLabel1.ForeColor = Color.FromName(Control.DefaultForeColor.Name)
        Me.ToolStripStatusLabel1.BackColor = Color.FromKnownColor(KnownColor.Control)
        Me.Cursor = Cursors.Default
        Me.ToolStripStatusLabel1.Text = "Ready"
        Application.DoEvents()
        Me.btnExit.Text = "Exit"
    End Sub

    ''' <summary>
    ''' Shows progress messages raised by m_cBatch on a red status bar, with the text in the default
    ''' control background color and a wait cursor; DoEvents lets the label repaint while the caller
    ''' is still busy. ResetInterface undoes this look.
    ''' </summary>
    Private Sub clsAcadLateBind_ClassMessage(ByVal sMessage As String) Handles m_cBatch.clsAcadLateBind_ClassMessage
        Me.ToolStripStatusLabel1.Text = sMessage
        Me.ToolStripStatusLabel1.ForeColor = Color.FromName(Control.DefaultBackColor.Name)
        Me.ToolStripStatusLabel1.BackColor = Color.Red
        Me.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Writes 1 back to AcadFileDiaVar and the value kept in m_iBackgroundPlotVar, so that field
    ''' must already hold the value to restore.
    ''' </summary>
    Private Sub ReSetAutoCADVars()
        'Reset the Auto CAD Variables to original values
        m_cBatch.AcadFileDiaVar = 1
        m_cBatch.BackgroundPlotVar = m_iBackgroundPlotVar

    End Sub

    ''' <summary>
    ''' Handles both tab controls, so it runs when either the action tab or the Start Batch/Batch
    ''' Results tab changes. The Select always reads tabAction. Replace Blocks, Import Page Setup
    ''' and BarCodes leave the plot option groups as they were.
    ''' </summary>
    Private Sub tabAction_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabFilesSelection_BatchResults.SelectedIndexChanged, tabAction.SelectedIndexChanged
        Select Case Me.tabAction.SelectedTab.Text
            Case "Plot / Export"
                Me.grpPlotArea.Enabled = True
                Me.grpDrawing_Orientation.Enabled = True
                Me.grpModelPaperOptions.Enabled = True
                Me.grpNumberCopies.Enabled = True
                Me.grpeTransmit.Enabled = True
                Me.grpPlotStamp.Enabled = True
                Me.chkUse_Spooler.Enabled = True
                Me.grpPlotOffset.Enabled = True
            Case "Replace Blocks"
                Me.txtReplaceBlocks_TargetDrawing.Text = m_cBatch.GetActiveDocFullName
            Case "Import Page Setup"
                ' Not when Start Batch turns to Batch Results: that would drop the selection it imports.
                If sender IsNot tabFilesSelection_BatchResults Then btnImport_Page_Setup__List_Page_Setups_Click(Nothing, Nothing)
            Case "BarCodes"
                ' Fills the type list only once; an empty Items count is the sign that it has not
                ' been bound yet.
                If (Me.cboBarCodes_Type.Items.Count = 0) Then
                    Dim dtTemp As New DataTable
                    dtTemp.Columns.Add("User_Code")
                    dtTemp.Columns.Add("Internal_Code")
                    dtTemp.Rows.Add("Code 39", CInt(ZXing.BarcodeFormat.CODE_39))
                    dtTemp.Rows.Add("Code 128", CInt(ZXing.BarcodeFormat.CODE_128))
                    dtTemp.Rows.Add("PDF 417", CInt(ZXing.BarcodeFormat.PDF_417))
                    dtTemp.Rows.Add("QR code", CInt(ZXing.BarcodeFormat.QR_CODE))
                    Me.cboBarCodes_Type.DisplayMember = "User_Code"
                    Me.cboBarCodes_Type.ValueMember = "Internal_Code"
                    ' Binding a DataSource moves the combo to its first item, so the current text
                    ' is saved and put back. The TextChanged handler is then called directly so
                    ' the barcode follows the chosen type.
                    Dim sTemp As String = Me.cboBarCodes_Type.Text
                    Me.cboBarCodes_Type.DataSource = dtTemp
                    Me.cboBarCodes_Type.Text = sTemp
                    txtBarCodes_Text_to_encode_TextChanged(Nothing, Nothing)
                End If
            Case "Convert", "Replace Text"
                Me.txtReplace_Text__Note.Text = _
    "There are two modes available for providing find and replace text information." & vbNewLine &
    "- You can enter one pair of find and replace text in the two fields on the left." & vbNewLine &
    "(Leave the Find Text field empty to search for all text.)" & vbNewLine &
    "- The second method is to provide a list of multiple pairs of find and replace text in an Excel file." & vbNewLine &
    "Change the sheet options or text options if necessary." & vbNewLine &
    "Select the Preview button to see how the text will be modified or to simply search for text." & vbNewLine &
    "In the Batch Results tab you can see all the text items found and what changes will be made to them." & vbNewLine &
    "Finally, select the Replace button then Start Batch button to execute the replacement of text." & vbNewLine &
    vbNewLine &
    "Changes made to the files cannot be undone!" & vbNewLine &
    "Make sure your files are backed up."
                Me.grpPlotArea.Enabled = False
                Me.grpDrawing_Orientation.Enabled = False
                Me.grpModelPaperOptions.Enabled = False
                Me.grpNumberCopies.Enabled = False
                Me.grpeTransmit.Enabled = False
                Me.grpPlotStamp.Enabled = False
                Me.chkUse_Spooler.Enabled = False
                Me.grpPlotOffset.Enabled = False
            Case Else
                Me.grpPlotArea.Enabled = False
                Me.grpDrawing_Orientation.Enabled = False
                Me.grpModelPaperOptions.Enabled = False
                Me.grpNumberCopies.Enabled = False
                Me.grpeTransmit.Enabled = False
                Me.grpPlotStamp.Enabled = False
                Me.chkUse_Spooler.Enabled = False
                Me.grpPlotOffset.Enabled = False
        End Select
        ' The select and select-none buttons show only while Replace Text is the action and Batch
        ' Results is the selected grid tab.
        If (tabAction.SelectedTab.Text = "Replace Text") Then
            If (tabFilesSelection_BatchResults.SelectedTab.Text = "Batch Results") Then
                btnReplace_Text__Select.Visible = True
                btnReplace_Text__NoneSelect.Visible = True
            Else
                btnReplace_Text__Select.Visible = False
                btnReplace_Text__NoneSelect.Visible = False
            End If
        Else
            btnReplace_Text__Select.Visible = False
            btnReplace_Text__NoneSelect.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Uses MouseUp instead of Click so the pressed button can be told apart. Left calls
    ''' WriteDataGridViewToXLS_COM with the grid alone; right passes Nothing as a second argument;
    ''' any other button exports nothing. The status bar turns red first, and ResetInterface runs on
    ''' both branches, even when the grid is empty.
    ''' </summary>
    Private Sub btnDragDrop_ExportToExcel_MouseUp(sender As Object, e As MouseEventArgs) Handles btnDragDrop_ExportToExcel.MouseUp
        Me.ToolStripStatusLabel1.Text = "Please wait!"
        Me.ToolStripStatusLabel1.ForeColor = Color.White
        Me.ToolStripStatusLabel1.BackColor = Color.Red
        System.Windows.Forms.Application.DoEvents()
        If Me.UserDGV_DragDrop.DataGridView1.RowCount > 0 Then
            Me.DisableInterface()
            Me.btnExit.Enabled = True
            Me.btnExit.Text = "Cancel"

            If e.Button = Windows.Forms.MouseButtons.Left Then
                m_cDGV_to_XLS.WriteDataGridViewToXLS_COM(Me.UserDGV_DragDrop.DataGridView1)
            ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                m_cDGV_to_XLS.WriteDataGridViewToXLS_COM(Me.UserDGV_DragDrop.DataGridView1, Nothing)
            End If

            Me.EnableInterface()
        Else
            MsgBox("There is nothing to export!")
        End If
        Me.ResetInterface()
    End Sub

    ''' <summary>
    ''' ConnectToExcel must return 1 to go on; any other value is reported as Excel not running. The
    ''' chosen workbook comes back through the selection form's Tag, which stays Nothing when none
    ''' is chosen. The form is disposed explicitly because a form shown with ShowDialog is not
    ''' disposed when it closes.
    ''' </summary>
    Private Sub btnLoadListfromExcel_SelectExcelFile_Click(sender As Object, e As EventArgs) Handles btnLoadListfromExcel_SelectExcelFile.Click
        If Not (m_cExcel.ConnectToExcel(True, True, True, True) = 1) Then
            MsgBox("Excel is not running! Open an Excel file and try again.")
            Exit Sub
        End If
        Dim sWorkbookNames() As Object
        sWorkbookNames = m_cExcel.GetAllWorkbooks
        Dim objfrmOpenFiles As New frmExcelFileSelection(sWorkbookNames)
        Call objfrmOpenFiles.ShowDialog()
        If (Not (objfrmOpenFiles.Tag Is Nothing)) Then
            Me.txtReadDataFromExcelFile.Text = objfrmOpenFiles.Tag.ToString
        End If
        objfrmOpenFiles.Dispose()
        Me.Activate()
    End Sub

    ''' <summary>
    ''' The folder box can be edited only while this option is checked.
    ''' </summary>
    Private Sub optUseFolderLoadList_CheckedChanged(sender As Object, e As EventArgs) Handles optUseFolderLoadList.CheckedChanged
        If (Me.optUseFolderLoadList.Checked) Then
            Me.txtLoadListfromExcel_UseFolder.Enabled = True
        Else
            Me.txtLoadListfromExcel_UseFolder.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Starts the dialog at the box's folder, or at the active drawing's folder when the box is
    ''' empty; the chosen path is stored after passing through Path_FixTrailingSeparator.
    ''' </summary>
    Private Sub btnLoadListfromExcel_SelectFolder_Click(sender As Object, e As EventArgs) Handles btnLoadListfromExcel_SelectFolder.Click
        Me.FolderBrowserDialog1.ShowNewFolderButton = False
        If Len(Me.txtLoadListfromExcel_UseFolder.Text) = 0 Then
            Me.FolderBrowserDialog1.SelectedPath = Base.clsUtil.Path_FixTrailingSeparator(m_cBatch.GetActiveDocPath)
        Else
            Me.FolderBrowserDialog1.SelectedPath = Me.txtLoadListfromExcel_UseFolder.Text
        End If
        Me.FolderBrowserDialog1.Description = "Select a Folder"
        Dim fDialog As System.Windows.Forms.DialogResult
        fDialog = Me.FolderBrowserDialog1.ShowDialog
        If fDialog = Windows.Forms.DialogResult.OK Then
            Me.txtLoadListfromExcel_UseFolder.Text = Base.clsUtil.Path_FixTrailingSeparator(Me.FolderBrowserDialog1.SelectedPath)
        End If
    End Sub

    ''' <summary>
    ''' Lists every dwg, dxf and dwt file under the chosen folder in the Search Folders grid,
    ''' appending to the rows already there and then sorting by the path column.
    ''' </summary>
    Private Sub btnSelectFolderSearchFoldersTab_Click(sender As Object, e As EventArgs) Handles btnSearchFolders_SelectFolder.Click
        Me.DisableInterface()
        ' The button must be enabled and read "Cancel", because DisableInterface has just disabled
        ' every button and RecursiveSearch stops as soon as it reads "Exit".
        Me.btnExit.Enabled = True
        Me.btnExit.Text = "Cancel"
        ' Slot 0 is a placeholder left Nothing and RecursiveSearch appends from index 1, so a
        ' length of 1 with slot 0 empty means nothing was found, and the row loop starts at 1.
        ReDim m_sAllFileNames(0)
        Me.FolderBrowserDialog1.ShowNewFolderButton = False
        If Len(Me.txtSelectFolderSearchFoldersTab.Text) = 0 Then

            Me.FolderBrowserDialog1.SelectedPath = Base.clsUtil.Path_FixTrailingSeparator(m_cBatch.GetActiveDocPath) & "\"
        Else
            Me.FolderBrowserDialog1.SelectedPath = Me.txtSelectFolderSearchFoldersTab.Text
        End If
        Me.FolderBrowserDialog1.Description = "Select a Folder"
        Dim fDialog As System.Windows.Forms.DialogResult
        fDialog = Me.FolderBrowserDialog1.ShowDialog
        If (fDialog <> Windows.Forms.DialogResult.Cancel) Then
            ToolStripStatusLabel1.Text = "Please wait!"
            Me.txtSelectFolderSearchFoldersTab.Text = Base.clsUtil.Path_FixTrailingSeparator(Me.FolderBrowserDialog1.SelectedPath)
            Dim i As Integer
            Dim sPatternArray() As String
            Dim sFilePattern As String = "*.dwg;*.dxf;*.dwt"
            sPatternArray = sFilePattern.Split(New [Char]() {";"c})
            ' A Cancel click during the search stops any further folders, but the files already
            ' collected are still listed below.
            RecursiveSearch(Me.txtSelectFolderSearchFoldersTab.Text, sPatternArray, m_sAllFileNames)
            If m_sAllFileNames.Length = 1 And m_sAllFileNames(0) = Nothing Then
                MsgBox("No dwg, dxf or dwt files found in the specified folder.")
            Else
                For i = 1 To m_sAllFileNames.Length - 1
                    Me.UserDGV1_SearchFolders.DataGridView1.Rows.Add(New Object() {m_sAllFileNames(i)})
                Next
            End If
        End If
        Me.ResetInterface()
        Me.EnableInterface()
        ' Runs even when the dialog was cancelled, which just re-sorts the existing rows.
        Me.UserDGV1_SearchFolders.DataGridView1.Sort(Me.UserDGV1_SearchFolders.DataGridView1.Columns(0), ComponentModel.ListSortDirection.Ascending)
        Me.UserDGV1_SearchFolders.DataGridView1.ClearSelection()

    End Sub

    Private Sub btnSearchFolders_SelectFiles_Click(sender As Object, e As EventArgs) Handles btnSearchFolders_SelectFiles.Click

        OpenFileDialog1.Title = "Select one or more files. Use Ctrl or Shift keys for multiple selections."
        ' Filter entries are description|pattern pairs, giving three choices: dwg, dxf and all
        ' files.
        OpenFileDialog1.Filter = "*.dwg|*.dwg|*.dxf|*.dxf|*.*|*.*"

        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Multiselect = True
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim sTempfileName As String
            For Each sTempfileName In OpenFileDialog1.FileNames
                Me.UserDGV1_SearchFolders.DataGridView1.Rows.Add(New Object() {sTempfileName})
            Next
        End If
        Me.UserDGV1_SearchFolders.DataGridView1.ClearSelection()
    End Sub

    ''' <summary>
    ''' Double-clicking any cell removes its row; the index checks exclude header cells, which
    ''' report -1.
    ''' </summary>
    Private Sub UserDGV_SearchFolders_DataGridView1_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles UserDGV1_SearchFolders.DataGridView_CellDoubleClick
        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then

            Me.UserDGV1_SearchFolders.DataGridView1.Rows.Remove(Me.UserDGV1_SearchFolders.DataGridView1.Rows(e.RowIndex))
        End If
    End Sub
    ''' <summary>
    ''' Clicking a cell's content passes the column 0 path to Process.Start, which opens the file
    ''' with its associated program; any exception from that is caught and ignored.
    ''' </summary>
    Private Sub dgvSearchFolders_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles UserDGV1_SearchFolders.DataGridView_CellContentClick
        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then

            Try
                System.Diagnostics.Process.Start(Me.UserDGV1_SearchFolders.DataGridView1.Rows(e.RowIndex).Cells(0).Value.ToString)
            Catch ex As Exception

            End Try


        End If
    End Sub

    ''' <summary>
    ''' Appends to sAllFileNames the full path of each file in sPath that matches one of the
    ''' patterns. When the subfolder box is checked, it then recurses into each subfolder. The
    ''' cancel check at entry makes every pending call return once btnExit.Text is "Exit". The Try
    ''' covers the whole body, so an exception such as a denied folder ends only this call: files
    ''' already appended stay, and the rest of this folder's files and subfolders are skipped.
    ''' </summary>
    Private Sub RecursiveSearch(ByVal sPath As String, ByVal sPatternArray() As String, ByRef sAllFileNames() As String)
        Application.DoEvents()
        If Me.btnExit.Text = "Exit" Then
            Exit Sub
        End If
        Try
            Dim files() As String
            Dim sPattern As String

            'find all the sub-folders
            Dim sSubFolders() As String = System.IO.Directory.GetDirectories(sPath)

            Dim fi As FileInfoEx
            Dim fTemp As System.IO.FileInfo

            Dim sFileName As String
            Dim sDir As String

            For Each sPattern In sPatternArray
                ' With a three-letter extension such as "*.dwg", GetFiles also matches longer
                ' extensions that begin with those letters.
                files = System.IO.Directory.GetFiles(sPath, sPattern)
                For Each sFileName In files
                    fi = New FileInfoEx(sFileName)
                    fTemp = fi.FileInfo
                    ' Grows the array by one slot per file: a length of 3 becomes 4, and the new
                    ' path goes to index 3.
                    ReDim Preserve sAllFileNames(sAllFileNames.Length)
                    ' Mid reads the last character of DirectoryName; a root such as C:\ already
                    ' ends in the separator, so none is added.
                    If Mid(fTemp.DirectoryName, Len(fTemp.DirectoryName), 1) <> Path.DirectorySeparatorChar Then
                        sAllFileNames(sAllFileNames.Length - 1) = fTemp.DirectoryName & Path.DirectorySeparatorChar & fTemp.Name
                    Else
                        sAllFileNames(sAllFileNames.Length - 1) = fTemp.DirectoryName & fTemp.Name
                    End If
                Next

            Next

            'Continue searching sub-folders
            If Me.chkUseSubFolders.CheckState = CheckState.Checked Then
                For Each sDir In sSubFolders
                    RecursiveSearch(sDir, sPatternArray, sAllFileNames)
                Next
            End If

        Catch e As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the drag-and-drop export, applied to the Search Folders grid.
    ''' </summary>
    Private Sub btnSearchFolders_ExportToExcel_MouseUp(sender As Object, e As MouseEventArgs) Handles btnSearchFolders_ExportToExcel.MouseUp
        Me.ToolStripStatusLabel1.Text = "Please wait!"
        Me.ToolStripStatusLabel1.ForeColor = Color.White
        Me.ToolStripStatusLabel1.BackColor = Color.Red
        System.Windows.Forms.Application.DoEvents()
        If Me.UserDGV1_SearchFolders.DataGridView1.RowCount > 0 Then
            Me.DisableInterface()
            Me.btnExit.Enabled = True
            Me.btnExit.Text = "Cancel"

            If e.Button = Windows.Forms.MouseButtons.Left Then
                m_cDGV_to_XLS.WriteDataGridViewToXLS_COM(Me.UserDGV1_SearchFolders.DataGridView1)
            ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                m_cDGV_to_XLS.WriteDataGridViewToXLS_COM(Me.UserDGV1_SearchFolders.DataGridView1, Nothing)
            End If

            Me.EnableInterface()
        Else
            MsgBox("There is nothing to export!")
        End If
        Me.ResetInterface()
    End Sub

    ''' <summary>
    ''' Same flow as the drag-and-drop export, applied to the Batch Results grid.
    ''' </summary>
    Private Sub btnBatchResults_ExportToExcel_MouseUp(sender As Object, e As MouseEventArgs) Handles btnBatchResults_ExportToExcel.MouseUp
        Me.ToolStripStatusLabel1.Text = "Please wait!"
        Me.ToolStripStatusLabel1.ForeColor = Color.White
        Me.ToolStripStatusLabel1.BackColor = Color.Red
        System.Windows.Forms.Application.DoEvents()
        If Me.UserDGV1_BatchResults.DataGridView1.RowCount > 0 Then
            Me.DisableInterface()
            Me.btnExit.Enabled = True
            Me.btnExit.Text = "Cancel"

            If e.Button = Windows.Forms.MouseButtons.Left Then
                m_cDGV_to_XLS.WriteDataGridViewToXLS_COM(Me.UserDGV1_BatchResults.DataGridView1)
            ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                m_cDGV_to_XLS.WriteDataGridViewToXLS_COM(Me.UserDGV1_BatchResults.DataGridView1, Nothing)
            End If

            Me.EnableInterface()
        Else
            MsgBox("There is nothing to export!")
        End If
        Me.ResetInterface()
    End Sub

    ''' <summary>
    ''' Doubles as Cancel. While a run shows "Cancel", a click is handled inside that run's DoEvents
    ''' call, and ResetInterface sets the text back to "Exit" so the run stops at its next check.
    ''' Only a click on "Exit" closes AutoCAD through m_oDBX, when it exists, and exits the
    ''' application, which raises FormClosing.
    ''' </summary>
    Private Sub btnExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnExit.Click
        If (Me.btnExit.Text = "Cancel") Then
            ResetInterface()
            EnableInterface()
            Exit Sub
        End If

        GC.Collect()
        If Not m_oDBX Is Nothing Then
            m_oDBX.CloseAutoCAD()
        End If
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Saves the form settings and logs the closing; it runs both after the Exit button and when
    ''' the window is closed directly.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, _
ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        m_cMainFormSettings.SaveFormSettings(Me)

        GC.Collect() 'clear up some memory
        Base.clsLogToFile.WriteToErrorLog(Base.clsLogToFile.Title.Closing, "", "")

    End Sub

    ''' <summary>
    ''' Disables only the form's direct children that are group boxes, buttons, text boxes, check
    ''' boxes or the tabAction tab control; controls inside a disabled group box become unusable
    ''' with it. Since btnExit is a button too, each caller here enables it again right after. Only
    ''' the button's Tag changes, while the loops above read its Text.
    ''' </summary>
    Private Sub DisableInterface()
        Me.btnExit.Tag = "Cancel"
        For Each c As Control In Me.Controls
            If TypeOf c Is GroupBox Or _
                TypeOf c Is Button Or _
                TypeOf c Is TextBox Or _
                TypeOf c Is CheckBox Or _
                (TypeOf c Is TabControl AndAlso c.Name = "tabAction") Then
                c.Enabled = False
            End If
        Next c

    End Sub
    ''' <summary>
    ''' Enables every direct child of the form, not only those DisableInterface turned off, because
    ''' no earlier enabled state is kept.
    ''' </summary>
    Private Sub EnableInterface()
        Me.btnExit.Tag = "Exit"
        For Each c As Control In Me.Controls
            c.Enabled = True
        Next c
    End Sub

End Class
