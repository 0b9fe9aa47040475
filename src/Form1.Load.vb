' Sets up the main batch form when it loads and fills its plot option lists from the single
' running AutoCAD session. Form1_Load sets tooltips, grid columns and shared helper objects, and
' checks activation. It then loops until it finds and connects to exactly one acad process, and
' only after that calls AddPlotterDetails. AddPlotterDetails fills the plot-area and stamp lists,
' calls GetPlotDevices and reloads both plot style lists, keeping an earlier selection when the
' same name comes back. The MouseUp and VisibleChanged handlers store each style list's last
' selected index in its Tag, so a second click on the same entry clears it.
Imports Base.Common_Batch_Plot_DWG
Imports Base.ShowError
Imports Tag_Positioning

Imports System.IO
Imports System.IO.Path
Imports System.IO.Directory
Imports System.IO.File

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the tfr dialog modally; Form1_Load shows btnr only when Licensing.IsActivated returns
    ''' False, and in that case it also shows this same dialog during loading.
    ''' </summary>
    Private Sub btnr_Click(sender As Object, e As System.EventArgs) Handles btnr.Click
        Dim tf As New tfr
        tf.ShowDialog()
    End Sub

#Region "Form Default Sub's and Functions"

    ''' <summary>
    ''' A new splash form is created on each call, and Show returns at once, so the load sequence
    ''' carries on while the splash is displayed.
    ''' </summary>
    Private Sub ShowSplash()
        Dim splash As New Base.frmSplashScreen
        splash.Show()
    End Sub


    Private Sub Form1_DoubleClick(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' The whole startup runs inside one Try, and exceptions go to Base.clsError.FormatErrorText.
    ''' The Cancel and failed-connection paths call ResetInterface and Exit Sub, which skips the
    ''' final two lines, so btnStartBatch is enabled only after a normal finish or a caught
    ''' exception.
    ''' </summary>
    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Try

            '================================================================================
            Me.Visible = True
            tabFilesSelection_BatchResults.SelectTab(0)
            Me.Text = My.Application.Info.AssemblyName & " ~ Ver." & My.Application.Info.Version.Major.ToString & "." & _
                      My.Application.Info.Version.Minor.ToString & " ~ BriteVio"

            '--- Display Splash Screen while loading
            ' The splash is shown without blocking, on the UI thread: under Mono, a form drawn on a
            ' second UI thread at the same time corrupts the shared font cache and crashes.
            ShowSplash()

            ' The red status label and wait cursor mark the busy state, and DoEvents lets the form
            ' repaint them before the long setup below keeps the UI thread busy.
            ToolStripStatusLabel1.Text = "Please wait. Initializing!"
            ToolStripStatusLabel1.ForeColor = Color.White
            ToolStripStatusLabel1.BackColor = Color.Red
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()


            ' The copy count is reset to 1 on every load.
            txtNumberCopies.Text = "1"

            ' Every SetToolTip call below follows the same pattern: the main text, a second string
            ' that is empty unless extra detail is given, True, and ToolTipLocation.Next.
            ToolTipCustom1.SetToolTip(Me.Image1, "Click here to visit our web site and explore more software!", _
                          "", True, ToolTipCustom.ToolTipLocation.Next)

            ToolTipCustom1.SetToolTip(Me.UserDGV_DragDrop.DataGridView1, _
                                "Drag and drop files here. Double click to remove one item at a time from the list.", _
                                "", True, ToolTipCustom.ToolTipLocation.Next)

            ToolTipCustom1.SetToolTip(btnPaste, "Paste values from the clipboard into the above list. ", _
                                      "Ex: paste multiple cells copied from Excel.", True, ToolTipCustom.ToolTipLocation.Next)

            ToolTipCustom1.SetToolTip(btnDragDrop_ExportToExcel, _
                                      "Export list to Excel for future use (Left click to export with Hyperlinks, Right click to export without).", _
                                      "", True, ToolTipCustom.ToolTipLocation.Next)

            ToolTipCustom1.SetToolTip(btnLoadListfromExcel_SelectExcelFile, _
                                      "Lists all open Excel files. Select the appropriate Excel file from the list.", _
                                      "", True, ToolTipCustom.ToolTipLocation.Next)


            ' The same text goes on the group box and on both option buttons, so it appears
            ' wherever the pointer rests in that group.
            ToolTipCustom1.SetToolTip(GroupBox11, "Controls whether to print duplicate file names or not.", _
                                      "", True, ToolTipCustom.ToolTipLocation.Next)

            ToolTipCustom1.SetToolTip(optDuplicatesExcelYes, "Controls whether to print duplicate file names or not.", _
                                      "", True, ToolTipCustom.ToolTipLocation.Next)

            ToolTipCustom1.SetToolTip(optDuplicatesExcelNo, "Controls whether to print duplicate file names or not.", _
                                      "", True, ToolTipCustom.ToolTipLocation.Next)


            ToolTipCustom1.SetToolTip(btnLoadListfromExcel_SelectFolder, _
                                      "If the paths of the documents are not included in the list, browse to the folder where AutoCAD documents are located.", _
                                      "", True, ToolTipCustom.ToolTipLocation.Next)


            ToolTipCustom1.SetToolTip(btnSearchFolders_ExportToExcel, _
                                      "Export list to Excel for future use (Left click to export with Hyperlinks, Right click to export without).", _
                                      "", True, ToolTipCustom.ToolTipLocation.Next)

            ToolTipCustom1.SetToolTip(btnSearchFolders_SelectFolder, _
                                      "Search for drawings in the selected folder(s). You can click Select Folder button again to add other files to the list.", _
                                      "", True, ToolTipCustom.ToolTipLocation.Next)

            ToolTipCustom1.SetToolTip(btnSearchFolders_SelectFiles, _
                                      "Select one or more files. Use Ctrl or Shift keys for multiple selections.", _
                                      "", True, ToolTipCustom.ToolTipLocation.Next)


            ToolTipCustom1.SetToolTip(chkeTransmit, _
                                     "Attention, when eTransmit is selected the DWG files will be saved prior to the creation of the eTransmit!", _
                                      "", True, ToolTipCustom.ToolTipLocation.Next)

            ToolTipCustom1.SetToolTip(btnStartBatch, "You can batch process AutoCAD DWG, DXF and DWT files.", _
                                    "", True, ToolTipCustom.ToolTipLocation.Next)

            ToolTipCustom1.SetToolTip(btnHelp, _
                                    "Click here to visit our web site for help on this software and to explore more software!", _
                                    "", True, ToolTipCustom.ToolTipLocation.Next)


            ToolTipCustom1.SetToolTip(btnBatchResults_ExportToExcel, _
                                      "Export list to Excel (Left click to export with Hyperlinks, Right click to export without).", _
                                      "", True, ToolTipCustom.ToolTipLocation.Next)

            ' The group box and both offset boxes carry the same millimetre hint.
            ToolTipCustom1.SetToolTip(grpPlotOffset, "Enter Plot Offset values in MM !", _
                                      "These values will be automatically converted to inches when necessary.", _
                                      True, ToolTipCustom.ToolTipLocation.Next)

            ToolTipCustom1.SetToolTip(txtPlotOffset_X, "Enter Plot Offset values in MM !", _
                                      "These values will be automatically converted to inches when necessary.", _
                                      True, ToolTipCustom.ToolTipLocation.Next)

            ToolTipCustom1.SetToolTip(txtPlotOffset_Y, "Enter Plot Offset values in MM !", _
                                      "These values will be automatically converted to inches when necessary.", _
                                      True, ToolTipCustom.ToolTipLocation.Next)

            ToolTipCustom1.SetToolTip(chkUse_Spooler, _
                                      "Use a spooler to send all plot files grouped together to the plotter.", _
                                      "", True, ToolTipCustom.ToolTipLocation.Next)


            ' The sheet and column boxes for block renaming show their usual values (1, D, E) only
            ' as tooltip hints; this method does not fill the boxes with them.
            ToolTipCustom1.SetToolTip(txtRenameBlockDefinitions_Sheet, _
                                      "Sheet number from where to read block names. Usual value for this field: 1",
                                      "", True, ToolTipCustom.ToolTipLocation.Next)

            ToolTipCustom1.SetToolTip(txtRenameBlockDefinitions_OldNameColumn, _
                                      "Column number (or letter) to read current block names from. Usual value for this field: D",
                                      "", True, ToolTipCustom.ToolTipLocation.Next)

            ToolTipCustom1.SetToolTip(txtRenameBlockDefinitions_NewNameColumn, _
                                      "Column number (or letter) to read the NEW block names from. Usual value for this field: E",
                                      "", True, ToolTipCustom.ToolTipLocation.Next)

            ToolTipCustom1.SetToolTip(btnReplace_Text__Select, "Select All Rows.", _
                                      "", True, ToolTipCustom.ToolTipLocation.Next)

            ToolTipCustom1.SetToolTip(btnReplace_Text__NoneSelect, "Unselect All Rows.", _
                                      "", True, ToolTipCustom.ToolTipLocation.Next)


            ' The shared grid user control is reused here for page setups, so its caption is
            ' replaced and its clear button is hidden.
            UserDGV1_ImportPageSetup.GroupBox1.Text = "Page Setups in Active Drawing:"
            UserDGV1_ImportPageSetup.btnClearList.Visible = False

            optProcessActiveDoc.Checked = True
            optProcessAllOpenDoc.Checked = True


            ' The helper objects are created before any grid or AutoCAD work. m_cBatch is used by
            ' the process check, GetAutoCAD, AddPlotterDetails, GetPlotDevices and
            ' lstPlotArea_SelectedIndexChanged, so none of those can run before this line.
            m_cBatch = New clsBatch(Me)
            m_cExcel = New Base.clsExcel
            m_cDGV_to_XLS = New clsDGV_to_XLS
            m_cMainFormSettings = New Base.clsMainFormSettings(Me)
            ' One style object gives both file grids a sky-blue selection colour and the form's
            ' font.
            Dim dgvCellStyle As DataGridViewCellStyle = New DataGridViewCellStyle
            dgvCellStyle.SelectionBackColor = Color.SkyBlue
            ' .NET fills a default cell style's missing font from the grid; Mono paints link cells without one.
            dgvCellStyle.Font = Me.Font


            '=============================================
            Dim lnkColDragDrop As DataGridViewLinkColumn = New DataGridViewLinkColumn
            ' DataPropertyName ties the link column to a data field called "Path and File Name".
            ' With AutoGenerateColumns off, a bound source whose column has a different name would
            ' leave this column empty.
            lnkColDragDrop.DataPropertyName = "Path and File Name"
            lnkColDragDrop.Name = "Path and File Name"
            lnkColDragDrop.HeaderText = "Path and File Name"
            lnkColDragDrop.SortMode = DataGridViewColumnSortMode.Automatic
            lnkColDragDrop.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            ' The column is added first and auto-generation is switched off, so binding fills this
            ' link column instead of creating its own columns.
            UserDGV_DragDrop.DataGridView1.Columns.Add(lnkColDragDrop)
            UserDGV_DragDrop.DataGridView1.AutoGenerateColumns = False
            lnkColDragDrop.Width = 780

            UserDGV_DragDrop.DataGridView1.DefaultCellStyle = dgvCellStyle
            ' Of the grids set up here, only the drag-and-drop grid is given AllowDrop; the
            ' folder-search grid below is not.
            UserDGV_DragDrop.DataGridView1.AllowDrop = True
            UserDGV_DragDrop.DataGridView1.AllowUserToAddRows = False
            UserDGV_DragDrop.DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect

            '=============================================
            Dim lnkColSearchFolders As DataGridViewLinkColumn = New DataGridViewLinkColumn
            ' The folder-search grid gets its own link column object because a WinForms column can
            ' belong to only one grid; adding lnkColDragDrop a second time would throw.
            lnkColSearchFolders.DataPropertyName = "Path and File Name"
            lnkColSearchFolders.Name = "Path and File Name"
            lnkColSearchFolders.HeaderText = "Path and File Name"
            lnkColSearchFolders.SortMode = DataGridViewColumnSortMode.Automatic
            lnkColSearchFolders.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            Me.UserDGV1_SearchFolders.DataGridView1.Columns.Add(lnkColSearchFolders)
            Me.UserDGV1_SearchFolders.DataGridView1.AutoGenerateColumns = False

            Me.UserDGV1_SearchFolders.DataGridView1.AllowUserToAddRows = False
            ' No rows are typed into Batch Results (under Mono the new-row line also hides the last result).
            Me.UserDGV1_BatchResults.DataGridView1.AllowUserToAddRows = False

            Me.UserDGV1_SearchFolders.DataGridView1.DefaultCellStyle = dgvCellStyle
            Me.UserDGV1_SearchFolders.DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            lnkColSearchFolders.Width = 780

            UserDGV1_SearchFolders.GroupBox1.Text = "Drawings found in the specified folder(s):"

            '================================================================================
            If Licensing.IsActivated() = False Then
                ' When the product is not activated, the status text is cleared and btnr is shown
                ' so the tfr dialog can be reopened later. The dialog is shown now as well,
                ' modally, so loading waits until the user closes it.
                ToolStripStatusLabel1.Text = ""
                Me.btnr.Visible = True
                Dim lRemaining As Long = Licensing.preatirziu()
                Dim tf As New tfr
                tf.ShowDialog()
            Else
                Me.btnr.Visible = False
            End If
            '================================================================================

            ToolStripStatusLabel1.Text = "Please wait. Initializing!"
            ' DoEvents repaints the restored status text before tabAction_Changed and the process
            ' check run.
            Application.DoEvents()
            ' The tab handler is called directly with Nothing for both arguments, to apply the
            ' current tab's state once at startup, so it must accept a null sender and null event
            ' args.
            Me.tabAction_Changed(Nothing, Nothing)
            Dim iRet As Integer

' Retry point: every path except a successful single-session connection or a Cancel comes back
' here.
ReCheck_AutoCAD_Open:

            ' The result is treated as a count of acad processes. A value above 1 and a value of 0
            ' each ask the user to act, 1 tries to connect, and any other value rechecks straight
            ' away.
            iRet = m_cBatch.IsProcessRunning("acad")

            If iRet > 1 Then

                ' With two or more sessions, e.g. iRet = 2, the user can close the extra session
                ' and press OK to recheck, or press Cancel to stop loading.
                Dim msg As Microsoft.VisualBasic.MsgBoxResult = _
                    MsgBox("You have multiple AutoCAD sessions open!" & vbCrLf & _
                           "Please close the extra AutoCAD session and try again!", _
                           MsgBoxStyle.OkCancel, "Batch Plot DWG")

                If msg = Microsoft.VisualBasic.MsgBoxResult.Cancel Then
                    ResetInterface()
                    Exit Sub
                End If

                GoTo ReCheck_AutoCAD_Open

            ElseIf iRet = 1 Then

                ' Connects to the single running session. m_iYearVersion is also the version named
                ' in the failure message, and a failed connection ends loading without enabling
                ' btnStartBatch.
                If m_cBatch.GetAutoCAD(m_iYearVersion, True) = False Then
                    MsgBox("Cannot connect to AutoCAD " & m_iYearVersion.ToString & "!" & vbCrLf & _
                              "Please verify that the Batch Plot DWG version matches the" & _
                              " AutoCAD version you use. If not, download the correct version of" & _
                              " Batch Plot DWG from our website: www.britevio.com")
                    ResetInterface()
                    Exit Sub
                End If

            ElseIf iRet = 0 Then

                ' When no session is found, the message names the expected version; OK rechecks
                ' and Cancel ends loading.
                Dim msg As Microsoft.VisualBasic.MsgBoxResult = _
                    MsgBox("Please start AutoCAD " & m_iYearVersion.ToString & " then click OK!", _
                           MsgBoxStyle.OkCancel, "Batch Plot DWG")

                If msg = Microsoft.VisualBasic.MsgBoxResult.Cancel Then
                    ResetInterface()
                    Exit Sub
                End If

                GoTo ReCheck_AutoCAD_Open

            Else

                GoTo ReCheck_AutoCAD_Open

            End If

            ' Brings the form back to the front after any message boxes or dialogs, then fills the
            ' plot lists from the connected session.
            Me.Activate()
            AddPlotterDetails()

        Catch ex As Exception
            ' After the error is handled, execution continues to ResetInterface and to enabling
            ' btnStartBatch below.
            Base.clsError.FormatErrorText(ex, "")

        End Try

        ResetInterface()
        Me.btnStartBatch.Enabled = True

    End Sub

    ''' <summary>
    ''' Fills the plot option controls and needs a connected m_cBatch, so Form1_Load calls it only
    ''' after GetAutoCAD succeeds. The exception that GetPlotDevices throws is not caught here; it
    ''' reaches the Catch in Form1_Load, and the lists after that point are not refilled.
    ''' </summary>
    Private Sub AddPlotterDetails()

        ToolStripStatusLabel1.Text = "Please wait..."
        ToolStripStatusLabel1.ForeColor = Color.White
        ToolStripStatusLabel1.BackColor = Color.Red
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        m_cBatch.SetOrAddActiveDoc()

        '=========================================================
        lstPlotArea.Items.Clear()  'Plot Area
        ' These five entries map to plot types in ConvertPlotAreaToPlotType; text added here
        ' without a matching Case there maps to -1.
        lstPlotArea.Items.Add("Display")
        lstPlotArea.Items.Add("Extents")
        lstPlotArea.Items.Add("Limits")
        lstPlotArea.Items.Add("Layout")
        lstPlotArea.Items.Add("Window")
        ' Reassigning Text after Clear makes the control match its current text against the new
        ' items; if the result is empty, "Extents" becomes the default.
        lstPlotArea.Text = lstPlotArea.Text
        ' If setting "Extents" selects that entry, lstPlotArea_SelectedIndexChanged stores plot
        ' type 1 in m_cBatch.iPlotArea.
        If lstPlotArea.Text = "" Then lstPlotArea.Text = "Extents"

        cboPlotStamp.Items.Clear()
        ' The empty first item lets the user choose no stamp.
        cboPlotStamp.Items.Add("")
        cboPlotStamp.Items.Add("RELEASED FOR APPROVAL")
        cboPlotStamp.Items.Add("RELEASED FOR CONSTRUCTION")
        cboPlotStamp.Items.Add("RELEASED FOR FABRICATION")
        cboPlotStamp.Items.Add("RELEASED FOR PROTOTYPE")

        cboPlotStamp.Text = cboPlotStamp.Text
        '=========================================================

        GetPlotDevices()

        ' Called with Nothing for both arguments, to apply the export checkbox's current state
        ' once the device list has been filled.
        chkExport_CheckedChanged(Nothing, Nothing)

        ToolStripStatusLabel1.Text = "Getting Plot Styles..."
        ToolStripStatusLabel1.ForeColor = Color.White
        ToolStripStatusLabel1.BackColor = Color.Red
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()


        ' The current style names are saved before the lists are cleared, so they can be selected
        ' again if the same names come back.
        Dim strCTB As String = lstCTB_PlotStyleTable.Text
        Dim strSTB As String = lstSTB_PlotStyleTable.Text

        lstCTB_PlotStyleTable.Text = ""
        lstSTB_PlotStyleTable.Text = ""

        ' Names ending in "ctb" in any letter case go to the CTB list, and every other name goes
        ' to the STB list whatever its extension; e.g. "grey.CTB" goes to CTB and "plain.stb" goes
        ' to STB.
        Dim arrPlotStyleTables As Object() = m_cBatch.GetPlotStyleTable
        lstCTB_PlotStyleTable.Items.Clear()
        lstSTB_PlotStyleTable.Items.Clear()

        ' If GetPlotStyleTable returns Nothing, IsArray is False and both lists stay empty with no
        ' text; LBound and UBound keep the loop correct whatever the array's lower bound.
        If IsArray(arrPlotStyleTables) Then
            For iRow As Integer = LBound(arrPlotStyleTables) To UBound(arrPlotStyleTables)
                If arrPlotStyleTables(iRow).ToString.ToLower.EndsWith("ctb") Then
                    lstCTB_PlotStyleTable.Items.Add(arrPlotStyleTables(iRow).ToString)
                    If strCTB = arrPlotStyleTables(iRow).ToString Then lstCTB_PlotStyleTable.Text = strCTB
                Else
                    lstSTB_PlotStyleTable.Items.Add(arrPlotStyleTables(iRow).ToString)
                    If strSTB = arrPlotStyleTables(iRow).ToString Then lstSTB_PlotStyleTable.Text = strSTB
                End If
            Next
        End If
        ' Sorting is turned on after filling, so the items appear in name order whatever order
        ' they were returned in.
        lstCTB_PlotStyleTable.Sorted = True
        lstSTB_PlotStyleTable.Sorted = True

        ' Restores the status label and cursor set at the top; Form1_Load calls ResetInterface
        ' again afterwards.
        ResetInterface()

    End Sub


#End Region


    ''' <summary>
    ''' Tag holds the index selected at the previous click. If a click leaves that same index
    ''' selected, the selection and text are cleared and Tag becomes -1. For example, with Tag 2,
    ''' clicking item 2 clears it; clicking item 2 again gives SelectedIndex 2, which is not -1, so
    ''' Tag becomes 2 and the item stays selected.
    ''' </summary>
    Private Sub lstCTB_PlotStyleTable_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstCTB_PlotStyleTable.MouseUp

        If CInt(lstCTB_PlotStyleTable.Tag) = lstCTB_PlotStyleTable.SelectedIndex Then
            lstCTB_PlotStyleTable.SelectedItems.Clear()
            lstCTB_PlotStyleTable.Text = ""
            lstCTB_PlotStyleTable.Tag = -1
        Else
            lstCTB_PlotStyleTable.Tag = lstCTB_PlotStyleTable.SelectedIndex
        End If

    End Sub

    ''' <summary>
    ''' Copies the current selection into Tag whenever the list is shown or hidden, so the next
    ''' click is compared with the real selection and not with an old value.
    ''' </summary>
    Private Sub lstCTB_PlotStyleTable_VisibleChanged(sender As Object, e As EventArgs) Handles lstCTB_PlotStyleTable.VisibleChanged
        lstCTB_PlotStyleTable.Tag = lstCTB_PlotStyleTable.SelectedIndex
    End Sub

    ''' <summary>
    ''' Follows the same toggle rule as the CTB list, using this list's own Tag.
    ''' </summary>
    Private Sub lstSTB_PlotStyleTable_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstSTB_PlotStyleTable.MouseUp

        If CInt(lstSTB_PlotStyleTable.Tag) = lstSTB_PlotStyleTable.SelectedIndex Then
            lstSTB_PlotStyleTable.SelectedItems.Clear()
            lstSTB_PlotStyleTable.Text = ""
            lstSTB_PlotStyleTable.Tag = -1
        Else
            lstSTB_PlotStyleTable.Tag = lstSTB_PlotStyleTable.SelectedIndex
        End If

    End Sub

    Private Sub lstSTB_PlotStyleTable_VisibleChanged(sender As Object, e As EventArgs) Handles lstSTB_PlotStyleTable.VisibleChanged
        lstSTB_PlotStyleTable.Tag = lstSTB_PlotStyleTable.SelectedIndex
    End Sub

    ''' <summary>
    ''' Empty text is ignored, so clearing the list leaves m_cBatch.iPlotArea unchanged; choosing
    ''' "Window" stores 4 and "Layout" stores 5.
    ''' </summary>
    Private Sub lstPlotArea_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstPlotArea.SelectedIndexChanged
        If Len(lstPlotArea.Text) > 0 Then m_cBatch.iPlotArea = ConvertPlotAreaToPlotType(lstPlotArea.Text)
    End Sub
    ''' <summary>
    ''' The results are AutoCAD plot type values, not list positions. "Layout" is the fourth list
    ''' entry but returns 5, and nothing returns 3. Any unrecognised text returns -1. The argument
    ''' is only read.
    ''' </summary>
    Private Function ConvertPlotAreaToPlotType(ByRef sPlotArea As String) As Integer

        Select Case sPlotArea
            Case "Display" : Return 0
            Case "Extents" : Return 1
            Case "Limits" : Return 2
            Case "Layout" : Return 5
            Case "Window" : Return 4
            Case Else : Return -1
        End Select

    End Function


    ''' <summary>
    ''' Asks m_cBatch for the device names, adds five "DWG To" conversion entries, and refills
    ''' lstPlotDevices. A non-array result clears the status and throws the "not responding"
    ''' exception, which passes through AddPlotterDetails and ends the Try in Form1_Load.
    ''' </summary>
    Private Sub GetPlotDevices()

        ToolStripStatusLabel1.Text = "Getting Plot Devices..."
        ToolStripStatusLabel1.ForeColor = Color.White
        ToolStripStatusLabel1.BackColor = Color.Red
        Me.Cursor = Cursors.WaitCursor

        Application.DoEvents()

        Dim arrPlotDevices As Object() = m_cBatch.GetPlotDevices

        If IsArray(arrPlotDevices) = False Then
            ToolStripStatusLabel1.Text = ""
            Throw New System.Exception("AutoCAD is not responding! Please verify if AutoCAD is waiting for a user input, and then try again.")
        End If

        ' Each ReDim Preserve grows the array by one and writes the new last slot; e.g. 8 devices
        ' (0 to 7) become 13 (0 to 12) after the five additions.
        ReDim Preserve arrPlotDevices(UBound(arrPlotDevices) + 1)
        arrPlotDevices(UBound(arrPlotDevices)) = "DWG To BMP"

        ReDim Preserve arrPlotDevices(UBound(arrPlotDevices) + 1)
        arrPlotDevices(UBound(arrPlotDevices)) = "DWG To DXF"

        ReDim Preserve arrPlotDevices(UBound(arrPlotDevices) + 1)
        arrPlotDevices(UBound(arrPlotDevices)) = "DWG To EPS"

        ReDim Preserve arrPlotDevices(UBound(arrPlotDevices) + 1)
        arrPlotDevices(UBound(arrPlotDevices)) = "DWG To SAT"

        ReDim Preserve arrPlotDevices(UBound(arrPlotDevices) + 1)
        arrPlotDevices(UBound(arrPlotDevices)) = "DWG To WMF"

        lstPlotDevices.Items.Clear()

        For iRow As Integer = LBound(arrPlotDevices) To UBound(arrPlotDevices)

            lstPlotDevices.Items.Add(arrPlotDevices(iRow))
        Next

        ' Sorted is set after the list is filled, so the five added entries are sorted in among
        ' the returned devices.
        lstPlotDevices.Sorted = True
        ' Reassigning Text after the refill makes the control match its current text against the
        ' new device list.
        lstPlotDevices.Text = lstPlotDevices.Text


    End Sub

End Class
