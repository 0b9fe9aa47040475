' Runs the whole batch job behind the Start button of Form1. A click first passes a gate on t and
' btnr and, for most actions, an AutoCAD connection check. It then fills m_cBatch.dtFiles from
' whichever file-selection tab is open and validates the fields of whichever action tab is open;
' most failed checks show a message and leave with the form still enabled. Only after all checks
' pass does it disable the form, add Status and Date columns, switch off two AutoCAD variables and
' call the matching m_cBatch start routine or the Replace Text routines. Both tab controls are
' matched by caption text, so renaming a tab changes which branch runs, and every path past the
' variable change ends at the RestoreInterface label.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Buttons Start"

    Private Sub btnStartBatch_Click(sender As Object, e As EventArgs) Handles btnStartBatch.Click

        ' When btnr is visible, each click calls t.InregClickuri, and a t.lZileramase value below
        ' 1 opens a tfr dialog modally and ends the click before any connection or input check
        ' runs.
        If btnr.Visible = True Then
            t.InregClickuri()
            If t.lZileramase < 1 Then
                Dim f As New tfr
                f.ShowDialog()
                Exit Sub
            End If
        End If

        ' drFile is the loop variable used later to stamp every file row as pending; iRetCode
        ' holds the IsProcessRunning result that picks the connection branch.
        Dim drFile As DataRow
        Dim iRetCode As Integer
        Me.Activate()
        'Check if connection to AutoCAD is possible.
        If Not (tabAction.SelectedTab.Text = "Zip" And tabFileSelection.SelectedTab.Text <> "All Open Drawings" And tabFileSelection.SelectedTab.Text <> "Active Drawing") Then
            ' The connection check is skipped only for Zip combined with any source other than All
            ' Open Drawings or Active Drawing. A positive result tries GetAutoCAD for
            ' m_iYearVersion, zero asks the user to start AutoCAD, and a negative result falls
            ' through without any message.
            iRetCode = m_cBatch.IsProcessRunning("acad")
            If iRetCode > 0 Then
                If Not m_cBatch.GetAutoCAD(m_iYearVersion, True) Then
                    MsgBox("Cannot connect to AutoCAD " & m_iYearVersion.ToString & "!" & vbCrLf & "Please verify that the Batch Plot DWG version matches the AutoCAD version you use. If not, download the correct version of Batch Plot DWG from our website: www.cad-tools.example")
                    ResetInterface()
                    Exit Sub
                End If
            ElseIf iRetCode = 0 Then
                MsgBox("Please start AutoCAD " & m_iYearVersion.ToString & " then try again!")
                ResetInterface()
                Exit Sub
            End If
        End If
        'Command 'Select Current Drawing'
        m_cBatch.SetOrAddActiveDoc()

        'Clear the results grid unless Replace Text is about to apply previewed results
        If tabAction.SelectedTab.Text <> "Replace Text" OrElse radReplace_Text__Preview.Checked = True Then
            ' In Replace Text with Preview unchecked the grid is kept, because that branch later
            ' first calls StartBatch_ReplaceText_ProcessFilesFromGrid and only runs the full
            ' replacement when that returns False.
            UserDGV1_BatchResults.DataGridView1.DataSource = Nothing
        End If

        ' Each file-selection branch must leave m_cBatch.dtFiles holding one row per drawing; the
        ' Status and Date columns are appended to this same table after validation, so a table
        ' built from a grid gains them too.
        If tabFileSelection.SelectedTab.Text = "Drag and Drop" Then '\\ FROM GRID
            '\\ CHECK IF the grid has been loaded with files to process
            If UserDGV_DragDrop.DataGridView1.RowCount = 0 Then
                MsgBox("The application is in drag and drop mode, but there are no files in the drag and drop file list.")
                Exit Sub
            Else
                ' The visible grid is turned into a DataTable by DgvToDt; an empty grid stops the
                ' click before any action tab check runs.
                m_cBatch.dtFiles = Base.clsDataSetUtility.DgvToDt(UserDGV_DragDrop.DataGridView1)
            End If

        ElseIf tabFileSelection.SelectedTab.Text = "Load List from Excel" Then
            Dim dtbl As DataTable

            '*********** LOAD LIST FROM EXCEL ********************************************************
            If txtReadDataFromExcelFile.Text = "" Then
                MsgBox("Please select Excel file to read drawing list from!")
                Exit Sub
            End If

            ' IsNumeric is tested before CDbl so non-numeric text never reaches the conversion;
            ' "0" or "-2" pass the first test but fail the second, while "1.5" passes both.
            If Not IsNumeric(txtReadSheetNumber.Text) Then
                MsgBox("Please enter a numeric value for the 'Sheet Number' box!")
                txtReadSheetNumber.Focus()
                Exit Sub
            Else
                If CDbl(txtReadSheetNumber.Text) < 1 Then
                    MsgBox("Please enter a value greater than 0 for the sheet number!")
                    txtReadSheetNumber.Focus()
                    Exit Sub
                End If
            End If

            If txtReadLookUpColumn.Text = "" Then
                MsgBox("Please fill the 'From Column' box!")
                txtReadLookUpColumn.Focus()
                Exit Sub
            End If

            If Not IsNumeric(txtReadStartAtRow.Text) Then
                MsgBox("Please enter a numeric value in the 'Start at Row' box!")
                txtReadStartAtRow.Focus()
                Exit Sub
            Else
                If CDbl(txtReadStartAtRow.Text) < 1 Then
                    MsgBox("Please enter a value greater than 0 in the 'Start at Row' box!")
                    txtReadStartAtRow.Focus()
                    Exit Sub
                End If
            End If

            ' One of the two location options must be on; with the folder option the folder box
            ' must also be filled, otherwise the folder picker handler is called directly with
            ' Nothing arguments so the user can choose one.
            If optFileLocationInExcelLoadList.Checked = False And optUseFolderLoadList.Checked = False Then
                MsgBox("Please select one of the two options for the drawing file locations!")
                Exit Sub
            End If

            If (Len(txtLoadListfromExcel_UseFolder.Text) = 0 And optUseFolderLoadList.Checked = True) Then
                MsgBox("Please select the folder where drawings are located!")
                btnLoadListfromExcel_SelectFolder_Click(Nothing, Nothing)
                Exit Sub
            End If

            '*********** LOAD LIST FROM EXCEL ************************************************************
            ' A Nothing result means there is nothing to run; ReadCellsFromExcelFile is expected
            ' to have reported the reason.
            dtbl = ReadCellsFromExcelFile()

            ' The form is reactivated right after the Excel read and before the result is tested,
            ' so it regains focus even when the read produced nothing.
            Me.Activate()

            If dtbl Is Nothing Then
                Exit Sub
            End If

            '\\ FILL IN THE DRAWING LIST
            m_cBatch.dtFiles = dtbl

        ElseIf tabFileSelection.SelectedTab.Text = "Search Folders" Then '\\ FROM GRID
            '\\ CHECK IF GRID IS POPULATED BEFORE STARTING BATCH MODE
            If UserDGV1_SearchFolders.DataGridView1.RowCount = 0 Then
                MsgBox("The application is in Search Folders mode, but there are no files in the list.")
                Exit Sub
            Else
                m_cBatch.dtFiles = Base.clsDataSetUtility.DgvToDt(UserDGV1_SearchFolders.DataGridView1)
            End If

        ElseIf tabFileSelection.SelectedTab.Text = "All Open Drawings" Then
            m_cBatch.dtFiles = m_cBatch.GetAllOpenDocumentFullNames
            If m_cBatch.dtFiles.Rows.Count = 0 Then
                MsgBox("There is no drawing to process!")
                Exit Sub
            End If

        ElseIf tabFileSelection.SelectedTab.Text = "Active Drawing" Then
            Dim dtb As DataTable
            'Command 'Select Current Drawing'
            If Me.m_cBatch.SetOrAddActiveDoc() = False Then
                MsgBox("There is no drawing to process!")
                Exit Sub
            Else
                dtb = New DataTable
                dtb.Columns.Add("Path and File Name", GetType(System.String))
                dtb.Rows.Add(New Object() {m_cBatch.GetActiveDocFullName})
                ' An active document with a blank full name ends the click without a message and
                ' without changing dtFiles.
                If dtb.Rows(0).Item(0).ToString().Trim() = "" Then
                    Exit Sub
                Else
                    m_cBatch.dtFiles = dtb
                End If
            End If
        End If

        '-- Command "Plot/Export" --------------------------------------------------------------
        If tabAction.SelectedTab.Text = "Plot / Export" Then
            ' When no device is selected, AddPlotterDetails runs after the message and before the
            ' click ends.
            If lstPlotDevices.SelectedIndex = -1 Then
                lstPlotDevices.Focus()
                MsgBox("Please select printer or plotter!")
                AddPlotterDetails()
                Exit Sub
            End If

            ' A media size is demanded only when the list has entries, so a device that lists no
            ' sizes passes and sPaperName is left as it was.
            If lstMediaSizes.SelectedIndex = -1 And lstMediaSizes.Items.Count > 0 Then
                lstMediaSizes.Focus()
                MsgBox("Please select media size!")
                Exit Sub
            End If

            ' Blank copies and offset boxes are filled with 1 and 0 before the numeric tests, so
            ' an empty box is accepted and the default becomes visible in the form.
            If Len(txtNumberCopies.Text) < 1 Then txtNumberCopies.Text = "1"
            If Len(txtPlotOffset_X.Text) < 1 Then txtPlotOffset_X.Text = "0"
            If Len(txtPlotOffset_Y.Text) < 1 Then txtPlotOffset_Y.Text = "0"

            If IsNumeric(txtPlotOffset_X.Text) = False Then
                MsgBox("Please enter a numeric value in the 'Plot Offset' box!")
                txtPlotOffset_X.Focus()
                Exit Sub
            End If

            If IsNumeric(txtPlotOffset_Y.Text) = False Then
                MsgBox("Please enter a numeric value in the 'Plot Offset' box!")
                txtPlotOffset_Y.Focus()
                Exit Sub
            End If

            ' The upper limit is Short.MaxValue because the count is stored through CShort; OrElse
            ' keeps CDbl from running on text that is not numeric. "40000" is rejected, while
            ' "2.6" passes and CShort rounds it to 3.
            If IsNumeric(txtNumberCopies.Text) = False OrElse CDbl(txtNumberCopies.Text) < 1 OrElse CDbl(txtNumberCopies.Text) > Short.MaxValue Then
                MsgBox("Please enter a number of copies from 1 to " & Short.MaxValue.ToString & " in the 'Number of Copies' box!")
                txtNumberCopies.Focus()
                Exit Sub
            End If

            m_cBatch.iNumberCopies = CShort(txtNumberCopies.Text)

            ' chkExport decides here whether the export folder is checked and later whether
            ' StartBatchExport or StartBatchPrint is called.
            If chkExport.Checked = True Then
                'Command 'Export'
                If radUseFolderForExport.Checked Then
                    ' Only the use-folder option requires an existing folder; an empty box or a
                    ' missing folder opens the picker through its click handler.
                    If Len(txtExportedFileLocation.Text) < 1 Then
                        txtExportedFileLocation.Focus()
                        MsgBox("Please select Exported file location.")
                        btnSelectExportedFileLocation_Click(Nothing, Nothing)
                        Exit Sub
                    ElseIf Not Directory.Exists(txtExportedFileLocation.Text) Then
                        txtExportedFileLocation.Focus()
                        MsgBox("Folder does not exist! Please re-select Exported file location.")
                        btnSelectExportedFileLocation_Click(Nothing, Nothing)
                        Exit Sub
                    End If
                End If
                ' The location text is copied into the batch object even when the use-folder
                ' option is off, alongside bUseInitialFileLocationExport, which is set from its
                ' radio button after validation.
                m_cBatch.sExportedFileLocation = Base.clsUtil.Path_FixTrailingSeparator(txtExportedFileLocation.Text, "")
            End If

            '-- Command "Zip" --------------------------------------------------------------
        ElseIf tabAction.SelectedTab.Text = "Zip" Then
            ' A typed Zip name is required only with the use-this-name option; otherwise whatever
            ' the box holds, even nothing, is passed on as sZipFileName.
            If radUseThisName.Checked AndAlso Len(txtZipFileName.Text) = 0 Then
                txtZipFileName.Focus()
                MsgBox("Please enter the Zip file name.")
                Exit Sub
            End If
            If Len(txtZipFileLocation.Text) < 1 Then
                txtZipFileLocation.Focus()
                MsgBox("Please select Zip file location.")
                btnSelectZipFileLocation_Click(Nothing, Nothing)
                Exit Sub
            ElseIf txtZipFileLocation.Text.Trim = "\" Then
                txtZipFileLocation.Focus()
                MsgBox("Folder does not exist! Please re-select Zip file location.")
                btnSelectZipFileLocation_Click(Nothing, Nothing)
                Exit Sub
            ElseIf Not Directory.Exists(txtZipFileLocation.Text) Then
                txtZipFileLocation.Focus()
                MsgBox("Folder does not exist! Please re-select Zip file location.")
                btnSelectZipFileLocation_Click(Nothing, Nothing)
                Exit Sub
            End If

            ' Zip settings are copied only after the location passes; bZipFilesIndividually comes
            ' straight from its radio button.
            m_cBatch.sZipFileName = txtZipFileName.Text
            m_cBatch.bZipFilesIndividually = radZipFilesIndividually.Checked
            m_cBatch.sZipFileLocation = txtZipFileLocation.Text

            '-- Command "Replace Text" --------------------------------------------------------------
        ElseIf tabAction.SelectedTab.Text = "Replace Text" Then
            ' Replace Text needs a file list, so the two sources that work on documents open in
            ' AutoCAD are refused outright.
            If tabFileSelection.SelectedTab.Text = "All Open Drawings" Then
                MsgBox("This tool doesn't work in 'All Open Drawings' mode! Please select a different source.")
                Exit Sub
            ElseIf tabFileSelection.SelectedTab.Text = "Active Drawing" Then
                MsgBox("This tool doesn't work in 'Active Drawing' mode! Please select a different source.")
                Exit Sub
            Else
                ' The single-pair option uses the find and replace boxes directly, so none of the
                ' Excel fields are checked.
                If radReplace_Text__1Pair.Checked = True Then
                    'do nothing
                ElseIf txtReplace_Text__Select_Source_ExcelFile.Text.Length = 0 Then
                    '\\ Error Message
                    MsgBox("Please select Excel file to read source text from (Replace Text tab)!")
                    Exit Sub
                Else
                    ' Same rules as the Excel load list: sheet and start row must be numeric and
                    ' at least 1 and both column boxes non-empty; the column text is later passed
                    ' to ReadColumn exactly as typed.
                    If Not IsNumeric(txtReplace_Text__SheetNumber.Text) Then
                        txtReplace_Text__SheetNumber.Focus()
                        MsgBox("Please enter a numeric value for the 'Sheet Number' box (Replace Text tab)!")
                        Exit Sub
                    Else
                        If CDbl(txtReplace_Text__SheetNumber.Text) < 1 Then
                            txtReplace_Text__SheetNumber.Focus()
                            MsgBox("Please enter a value greater than 0 for the sheet number (Replace Text tab)!")
                            Exit Sub
                        End If
                    End If

                    If txtReplace_Text__FindTextColumn.Text = "" Then
                        txtReplace_Text__FindTextColumn.Focus()
                        MsgBox("Please fill the 'From what Column' box (Replace Text tab)!")
                        Exit Sub
                    End If

                    If txtReplace_Text__ReplaceTextColumn.Text = "" Then
                        txtReplace_Text__ReplaceTextColumn.Focus()
                        MsgBox("Please fill the 'Replace with Column' box (Replace Text tab)!")
                        Exit Sub
                    End If

                    If Not IsNumeric(txtReplace_Text__StartAtRow.Text) Then
                        txtReplace_Text__StartAtRow.Focus()
                        MsgBox("Please enter a numeric value in the 'Start at Row' box (Replace Text tab)!")
                        Exit Sub
                    Else
                        If CDbl(txtReplace_Text__StartAtRow.Text) < 1 Then
                            txtReplace_Text__StartAtRow.Focus()
                            MsgBox("Please enter a value greater than 0 in the 'Start at Row' box (Replace Text tab)!")
                            Exit Sub
                        End If
                    End If
                End If
            End If

            '-- Command "System Variables" ----------------------------------------------------
        ElseIf tabAction.SelectedTab.Text = "System Variables" Then
            ' The settings file must sit in the application directory; the routine called later
            ' receives the same path without the .xml extension.
            If Not File.Exists(Base.clsUtil.GetApplicationDirectoryPath & "System Variables.xml") Then
                MsgBox("Missing file: " & Base.clsUtil.GetApplicationDirectoryPath & "System Variables.xml")
                Exit Sub
            End If

            '-- Command "Purge and Audit" -------------------------------------------------
        ElseIf tabAction.SelectedTab.Text = "Purge and Audit" Then
            ' Purge and Audit needs at least one of its three checkboxes on.
            If chkPurgeAll.Checked = False AndAlso chkAuditAndFixErrors.Checked = False AndAlso Me.chkPurgeAllAgain.Checked = False Then
                chkPurgeAll.Focus()
                MsgBox("Please select at least 1 of the checkboxes.")
                Exit Sub
            End If

            '-- Command "List Block Definitions" -------------------------------------------------

            '-- Command "Rename Block Definitions" -------------------------------------------------
        ElseIf tabAction.SelectedTab.Text = "Rename Block Definitions" Then
            ' Rename Block Definitions, Replace Blocks, Arrange Blocks and Insert All Blocks
            ' accept only the Active Drawing source; action tabs with no branch here, such as List
            ' Block Definitions, List Block References and List XData, go on without extra checks.
            If tabFileSelection.SelectedTab.Text <> "Active Drawing" Then
                MsgBox("This tool works on the active drawing only. Please select the Active Drawing tab.")
                Exit Sub
            Else
                If txtRenameBlockDefinitions_ExcelFile.Text = "" Then
                    MsgBox("Please select Excel file to read new block definition names!")
                    Exit Sub
                End If

                If Not IsNumeric(txtRenameBlockDefinitions_Sheet.Text) Then
                    MsgBox("Please enter a numeric value for the 'Sheet Number' box!")
                    txtRenameBlockDefinitions_Sheet.Focus()
                    Exit Sub
                Else
                    If CDbl(txtRenameBlockDefinitions_Sheet.Text) < 1 Then
                        MsgBox("Please enter a value greater than 0 for the sheet number!")
                        txtRenameBlockDefinitions_Sheet.Focus()
                        Exit Sub
                    End If
                End If


                If txtRenameBlockDefinitions_OldNameColumn.Text = "" Then
                    MsgBox("Please fill the 'Old Name Column' box!")
                    txtRenameBlockDefinitions_OldNameColumn.Focus()
                    Exit Sub
                End If

                If txtRenameBlockDefinitions_NewNameColumn.Text = "" Then
                    MsgBox("Please fill the 'New Name Column' box!")
                    txtRenameBlockDefinitions_NewNameColumn.Focus()
                    Exit Sub
                End If

            End If

            '-- Command "List Block References" -------------------------------------------------

            '-- Command "Replace Blocks" -------------------------------------------------
        ElseIf tabAction.SelectedTab.Text = "Replace Blocks" Then
            If tabFileSelection.SelectedTab.Text <> "Active Drawing" Then
                MsgBox("This tool works on the active drawing only. Please select the Active Drawing tab.")
                Exit Sub
            Else
                ' Only presence is checked for the source drawing and the suffix, not their
                ' contents; an empty source box opens its picker through the click handler.
                If txtReplaceBlocks_SourceDrawing.Text = "" Then
                    MsgBox("Please select the source drawing. The source drawing must already be opened in AutoCAD!")
                    btnReplaceBlocks_SourceDrawing_Click(Nothing, Nothing)
                    Exit Sub
                End If

                If txtReplaceBlocks_Suffix.Text = "" Then
                    txtReplaceBlocks_Suffix.Focus()
                    MsgBox("Please enter a value for the suffix (any alphanumeric characters)!")
                    Exit Sub
                End If
            End If

            '-- Command "Arrange Blocks" -------------------------------------------------
        ElseIf tabAction.SelectedTab.Text = "Arrange Blocks" Then
            If tabFileSelection.SelectedTab.Text <> "Active Drawing" Then
                MsgBox("This tool works on the active space of the active drawing only. Please select the Active Drawing tab.")
                Exit Sub
            End If
            '-- Command "Insert All Blocks" -------------------------------------------------
        ElseIf tabAction.SelectedTab.Text = "Insert All Blocks" Then
            If tabFileSelection.SelectedTab.Text <> "Active Drawing" Then
                MsgBox("This tool works on the active space of the active drawing only. Please select the Active Drawing tab.")
                Exit Sub
            Else
                ' Blank offsets default to 0 and blank text heights to 1; offsets may be any
                ' number including negative, while the two heights must be above 0, so "0" or "-1"
                ' is rejected for a height.
                If txtInsertAllBlocks_OffsetBetweenBlocks.Text = "" Then
                    txtInsertAllBlocks_OffsetBetweenBlocks.Text = "0"
                ElseIf IsNumeric(txtInsertAllBlocks_OffsetBetweenBlocks.Text) = False Then
                    MsgBox("Please a numeric value for the offset!")
                    txtInsertAllBlocks_OffsetBetweenBlocks.Focus()
                    Exit Sub
                End If
                If txtInsertAllBlocks_OffsetBetweenBlocksAndBlocksNames.Text = "" Then
                    txtInsertAllBlocks_OffsetBetweenBlocksAndBlocksNames.Text = "0"
                ElseIf IsNumeric(txtInsertAllBlocks_OffsetBetweenBlocksAndBlocksNames.Text) = False Then
                    MsgBox("Please a numeric value for the offset!")
                    txtInsertAllBlocks_OffsetBetweenBlocksAndBlocksNames.Focus()
                    Exit Sub
                End If
                If txtInsertAllBlocks_OffsetBetweenDynamicBlocksStates.Text = "" Then
                    txtInsertAllBlocks_OffsetBetweenDynamicBlocksStates.Text = "0"
                ElseIf IsNumeric(txtInsertAllBlocks_OffsetBetweenDynamicBlocksStates.Text) = False Then
                    MsgBox("Please a numeric value for the offset!")
                    txtInsertAllBlocks_OffsetBetweenDynamicBlocksStates.Focus()
                    Exit Sub
                End If

                If txtInsertAllBlocks_Height_BlockName.Text = "" Then
                    txtInsertAllBlocks_Height_BlockName.Text = "1"
                ElseIf IsNumeric(txtInsertAllBlocks_Height_BlockName.Text) = False OrElse CDbl(txtInsertAllBlocks_Height_BlockName.Text) <= 0 Then
                    MsgBox("Please a numeric value greater than 0 for the offset!")
                    txtInsertAllBlocks_Height_BlockName.Focus()
                    Exit Sub
                End If

                If txtInsertAllBlocks_Height_BlockState.Text = "" Then
                    txtInsertAllBlocks_Height_BlockState.Text = "1"
                ElseIf IsNumeric(txtInsertAllBlocks_Height_BlockState.Text) = False OrElse CDbl(txtInsertAllBlocks_Height_BlockState.Text) <= 0 Then
                    MsgBox("Please a numeric value and greater than 0 for the offset!")
                    txtInsertAllBlocks_Height_BlockState.Focus()
                    Exit Sub
                End If
            End If
            '-- Command "List XData" -------------------------------------------------

            '-- Command "Import Page Setup" -------------------------------------------------
        ElseIf tabAction.SelectedTab.Text = "Import Page Setup" Then
            ' Import Page Setup refuses Active Drawing, and its grid must hold rows with at least
            ' one selected; that grid is later passed as is to StartBatch_Import_Page_Setup.
            If tabFileSelection.SelectedTab.Text = "Active Drawing" Then
                MsgBox("This tool cannot use 'Active Drawing' file selection mode!")
                Exit Sub
            ElseIf UserDGV1_ImportPageSetup.DataGridView1.RowCount = 0 Then
                MsgBox("No Page Setup found in the active drawing!")
                Exit Sub
            ElseIf UserDGV1_ImportPageSetup.DataGridView1.SelectedRows.Count = 0 Then
                MsgBox("Please select one or more Page Setups!")
                Exit Sub
            End If
        End If

        ' Reached only after every check above has passed. The log entry joins source tab, row
        ' count and action tab, for example "Search Folders, File count = 12, Zip".
        m_cBatch.bExport = chkExport.Checked
        m_cBatch.bUseInitialFileLocationExport = radUseInitialFileForExport.Checked
        Base.clsLogToFile.WriteToErrorLog(Base.clsLogToFile.Title.Information, tabFileSelection.SelectedTab.Text & ", File count = " & m_cBatch.dtFiles.Rows.Count.ToString & ", " & tabAction.SelectedTab.Text, "")

        ' From here the form is disabled with only the exit button left enabled and relabelled
        ' Cancel; that label text is also handed to clsObjectDBXLateBind when Replace Text creates
        ' it.
        DisableInterface()
        btnExit.Enabled = True
        btnExit.Text = "Cancel"

        ' Switches to the second page of the tab control so the results view is shown during the
        ' run.
        tabFilesSelection_BatchResults.SelectTab(1)

        ' The printer name, and the paper name when a size is selected, are set for every action,
        ' not only Plot / Export.
        m_cBatch.sPrinterName = lstPlotDevices.Text

        If lstMediaSizes.SelectedIndex > -1 And lstMediaSizes.Items.Count > 0 Then
            ' The visible media name is looked up in m_dtMediaName to get its MediaName value;
            ' single quotes are doubled for the filter syntax, so a name like 11x17 'B' is
            ' searched as 11x17 ''B''.
            Dim drs As DataRow() = m_dtMediaName.Select("User_MediaName = '" & lstMediaSizes.Text.Replace("'", "''") & "'")
            m_cBatch.sPaperName = drs(0).Item("MediaName").ToString
        End If

        ' The batch object receives the live controls collection of grpModelPaperOptions rather
        ' than values read from it.
        m_cBatch.m_cntrPrintSheetOptions = grpModelPaperOptions.Controls

        ' DoEvents lets the red status label and wait cursor paint before the long run blocks the
        ' UI thread.
        ToolStripStatusLabel1.Text = "Please wait. Processing..."
        ToolStripStatusLabel1.ForeColor = System.Drawing.Color.White
        ToolStripStatusLabel1.BackColor = System.Drawing.Color.Red
        Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Me.Activate()

        '\\ SET THE DRAWING STATUS TO PENDING
        If Not m_cBatch.dtFiles.Columns.Contains("Status") Then
            ' Status is added only if missing and every row is then set to "Pending.", so a second
            ' run overwrites the statuses of the first.
            m_cBatch.dtFiles.Columns.Add("Status", GetType(System.String))
        End If

        For Each drFile In m_cBatch.dtFiles.Rows
            drFile.Item("Status") = "Pending."
        Next

        '\\ Add DATE column
        If Not m_cBatch.dtFiles.Columns.Contains("Date") Then
            ' The Date column is typed DateTime and added only once, so repeat runs reuse it.
            m_cBatch.dtFiles.Columns.Add("Date", GetType(System.DateTime))
        End If

        '*** Turn Off FileDia Variable ********************************************************************
        m_cBatch.AcadFileDiaVar = 0
        '*** Save current value of AutoCAD Background Plot variable, then turn Background Plot off *********
        m_iBackgroundPlotVar = m_cBatch.BackgroundPlotVar
        ' The current value must be read into m_iBackgroundPlotVar before it is set to 0,
        ' otherwise the saved value would already be 0.
        m_cBatch.BackgroundPlotVar = 0

        ' Dispatch again uses tab captions; an action caption with no branch here runs nothing but
        ' still goes through the Excel marking and restore steps below.
        If tabAction.SelectedTab.Text = "Plot / Export" And chkExport.Checked = False Then
            m_cBatch.StartBatchPrint()

        ElseIf tabAction.SelectedTab.Text = "Plot / Export" And chkExport.Checked = True Then
            m_cBatch.StartBatchExport()

        ElseIf tabAction.SelectedTab.Text = "Zip" Then
            m_cBatch.StartBatchZip()

        ElseIf tabAction.SelectedTab.Text = "Replace Text" Then

            ' An existing m_oDBX is reused only while IsAutoCADVisible returns exactly "No"; any
            ' other answer, or no object yet, builds a new one and reconnects.
            If m_oDBX Is Nothing OrElse m_oDBX.IsAutoCADVisible() <> "No" Then
                m_oDBX = New clsObjectDBXLateBind(btnExit.Text)
                ' A value above 2 from IsProcessRunning stops with the multiple-sessions message;
                ' jumps to RestoreInterface from here skip the run and the Excel marking.
                If m_oDBX.IsProcessRunning("acad") > 2 Then
                    MsgBox("You have multiple AutoCad sessions open!" & vbCrLf & "Please close them and try again!")
                    ResetInterface()
                    GoTo RestoreInterface
                End If
                ToolStripStatusLabel1.Text = "Please wait. Initializing!"
                ToolStripStatusLabel1.ForeColor = System.Drawing.Color.White
                ToolStripStatusLabel1.BackColor = System.Drawing.Color.Red
                Application.DoEvents()

                ' CreateAutoCAD must succeed before GetObjectDBX is tried; either failure shows
                ' its message and jumps to the restore steps.
                If m_oDBX.CreateAutoCAD(m_iYearVersion, False) = False Then
                    MsgBox("Cannot connect to AutoCAD " & m_iYearVersion.ToString & "!" & vbCrLf & "Please verify that the Batch Plot DWG version matches the AutoCAD version you use. If not, download the correct version of Batch Plot DWG from our website: www.cad-tools.example")
                    ResetInterface()
                    GoTo RestoreInterface
                Else
                    If Not m_oDBX.GetObjectDBX(m_iYearVersion) Then
                        ToolStripStatusLabel1.Text = ""
                        MsgBox("Cannot connect to AutoCAD " & m_iYearVersion.ToString & "! Please re-start program!")
                        ResetInterface()
                        GoTo RestoreInterface
                    End If
                End If
            End If

            ' A reused object that has no Document reconnects through GetObjectDBX in the same
            ' way.
            If m_oDBX.Document Is Nothing Then
                If Not m_oDBX.GetObjectDBX(m_iYearVersion) Then
                    ToolStripStatusLabel1.Text = ""
                    MsgBox("Cannot connect to AutoCAD " & m_iYearVersion.ToString & "! Please re-start program!")
                    ResetInterface()
                    GoTo RestoreInterface
                End If
            End If

            Dim sFindTexts() As String
            Dim sReplaceTexts() As String
            ' ReDim without Preserve leaves each array with one empty slot; the single-pair option
            ' resizes both to two and uses index 1, so find and replace texts stay paired by
            ' index.
            ReDim sFindTexts(0)
            ReDim sReplaceTexts(0)

            If radReplace_Text__1Pair.Checked = True Then
                ReDim sFindTexts(1)
                ReDim sReplaceTexts(1)
                sFindTexts(1) = txtFindText.Text
                sReplaceTexts(1) = txtReplaceText.Text
            Else
                Dim sWorkbook As String

                'READ ALL TEXT PAIRS FROM EXCEL FILE

                'Get name of workbook
                sWorkbook = txtReplace_Text__Select_Source_ExcelFile.Text
                ' Keeps only the file name after the last backslash: "C:\Data\pairs.xlsx" gives
                ' InStrRev 8 and Mid from 9, "pairs.xlsx"; text with no backslash gives 0 and
                ' stays whole.
                sWorkbook = Mid(sWorkbook, InStrRev(sWorkbook, "\", Len(sWorkbook)) + 1)

                'Connect to Excel
                If m_cExcel.ConnectToExcel(True, True, True, True) <> 1 Then
                    MsgBox("Excel is not running! Open an Excel file and try again.")
                    GoTo RestoreInterface
                End If

                'Select workbook
                If Not m_cExcel.GetWorkbookAndActiveSheet(sWorkbook) Then
                    MsgBox("Excel file not found! Open the Excel file and try again.")
                    GoTo RestoreInterface
                End If

                'Select sheet
                If Not m_cExcel.GetSheet(CShort(txtReplace_Text__SheetNumber.Text), "") Then
                    MsgBox("Specified sheet number not found! Check the Excel file and try again.")
                    GoTo RestoreInterface
                End If

                'Read source text
                m_cExcel.ReadColumn(txtReplace_Text__FindTextColumn.Text, sFindTexts, CShort(txtReplace_Text__StartAtRow.Text), 0)

                'Read destination text
                m_cExcel.ReadColumn(txtReplace_Text__ReplaceTextColumn.Text, sReplaceTexts, CShort(txtReplace_Text__StartAtRow.Text), 0)
                ' The form is reactivated once both columns have been read from Excel.
                Me.Activate()
            End If

            ' Preview runs the replacement routine with the pairs; otherwise the grid path is
            ' tried first with the full routine as fallback, and Preview is switched back on
            ' afterwards so the next click previews again.
            If radReplace_Text__Preview.Checked = True Then
                StartBatch_ReplaceText(sFindTexts, sReplaceTexts)

            Else
                If Not StartBatch_ReplaceText_ProcessFilesFromGrid() Then
                    StartBatch_ReplaceText(sFindTexts, sReplaceTexts)
                End If

                radReplace_Text__Preview.Checked = True
            End If

        ElseIf tabAction.SelectedTab.Text = "System Variables" Then
            ' The path handed over has no extension, unlike the one checked before the run.
            m_cBatch.StartBatch_System_Variables(Base.clsUtil.GetApplicationDirectoryPath() & "System Variables")


        ElseIf tabAction.SelectedTab.Text = "Purge and Audit" Then
            m_cBatch.StartBatch_Purge_And_Audit()

        ElseIf tabAction.SelectedTab.Text = "List Block Definitions" Then
            m_cBatch.StartBatch_List_Block_Definitions()

        ElseIf tabAction.SelectedTab.Text = "Rename Block Definitions" Then
            m_cBatch.StartBatch_Rename_Block_Definitions()

        ElseIf tabAction.SelectedTab.Text = "List Block References" Then
            m_cBatch.StartBatch_List_Block_References()

        ElseIf tabAction.SelectedTab.Text = "Replace Blocks" Then
            m_cBatch.StartBatch_Replace_Blocks()

        ElseIf tabAction.SelectedTab.Text = "Arrange Blocks" Then
            m_cBatch.StartBatch_Arrange_Blocks()

        ElseIf tabAction.SelectedTab.Text = "Insert All Blocks" Then
            m_cBatch.StartBatch_Insert_All_Blocks()

        ElseIf tabAction.SelectedTab.Text = "List XData" Then
            m_cBatch.StartBatch_List_XData()


        ElseIf tabAction.SelectedTab.Text = "Import Page Setup" Then
            ' The whole grid control is passed, so its current row selection travels with it.
            m_cBatch.StartBatch_Import_Page_Setup(UserDGV1_ImportPageSetup.DataGridView1)

        End If

        ' After the run the Excel sheet is marked from dtFiles, which by then carries the Status
        ' and Date columns.
        If tabFileSelection.SelectedTab.Text = "Load List from Excel" Then
            MarkCellsInExcelFile(m_cBatch.dtFiles)
        End If

        '\\ Close all files without saving
        If tabFileSelection.SelectedTab.Text = "All Open Drawings" And chkCloseAllFiles.Checked = True Then
            ' Closing applies only to the All Open Drawings source with the checkbox on, and
            ' happens after the action has finished.
            m_cBatch.CloseAllDocuments(False)
        End If

        Me.Activate()

        ' The interface is restored first, then the AutoCAD variables are put back, and finally
        ' the action tab is refreshed for the current selection. Replace Text comes here too when
        ' it stops before its run.
RestoreInterface:
        ' Validation failures leave with Exit Sub before the form is disabled or AutoCAD variables
        ' change, so they never reach this label; every path that did change them passes through
        ' here.
        ResetInterface()
        EnableInterface()

        '\\ RESET AUTOCAD VARIABLES
        ReSetAutoCADVars()

        ' tabAction_Changed is invoked directly, not by an event, with Nothing for both sender and
        ' arguments.
        tabAction_Changed(Nothing, Nothing)
    End Sub

#End Region

End Class
