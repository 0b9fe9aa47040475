Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lstPlotDevices = New System.Windows.Forms.ListBox
        Me.grpMediaSizes = New System.Windows.Forms.GroupBox
        Me.lstMediaSizes = New System.Windows.Forms.ListBox
        Me.tabFileSelection = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.btnPaste = New System.Windows.Forms.Button
        Me.btnDragDrop_ExportToExcel = New System.Windows.Forms.Button
        Me.UserDGV_DragDrop = New Base.UserDGV
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.optDuplicatesExcelYes = New System.Windows.Forms.RadioButton
        Me.optDuplicatesExcelNo = New System.Windows.Forms.RadioButton
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.btnLoadListfromExcel_SelectFolder = New System.Windows.Forms.Button
        Me.txtLoadListfromExcel_UseFolder = New System.Windows.Forms.TextBox
        Me.optFileLocationInExcelLoadList = New System.Windows.Forms.RadioButton
        Me.optUseFolderLoadList = New System.Windows.Forms.RadioButton
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtReadStartAtRow = New System.Windows.Forms.TextBox
        Me.txtReadLookUpColumn = New System.Windows.Forms.TextBox
        Me.txtReadSheetNumber = New System.Windows.Forms.TextBox
        Me.btnLoadListfromExcel_SelectExcelFile = New System.Windows.Forms.Button
        Me.txtReadDataFromExcelFile = New System.Windows.Forms.TextBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.btnSearchFolders_ExportToExcel = New System.Windows.Forms.Button
        Me.txtSelectFolderSearchFoldersTab = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnSearchFolders_SelectFiles = New System.Windows.Forms.Button
        Me.btnSearchFolders_SelectFolder = New System.Windows.Forms.Button
        Me.chkUseSubFolders = New System.Windows.Forms.CheckBox
        Me.UserDGV1_SearchFolders = New Base.UserDGV
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.chkCloseAllFiles = New System.Windows.Forms.CheckBox
        Me.optProcessAllOpenDoc = New System.Windows.Forms.RadioButton
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.optProcessActiveDoc = New System.Windows.Forms.RadioButton
        Me.grpPlotOffset = New System.Windows.Forms.GroupBox
        Me.txtPlotOffset_X = New System.Windows.Forms.TextBox
        Me.txtPlotOffset_Y = New System.Windows.Forms.TextBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.grpPlotArea = New System.Windows.Forms.GroupBox
        Me.lstPlotArea = New System.Windows.Forms.ListBox
        Me.chkCenterPlot = New System.Windows.Forms.CheckBox
        Me.grpDrawing_Orientation = New System.Windows.Forms.GroupBox
        Me.radAutoSelectOrientation = New System.Windows.Forms.RadioButton
        Me.rad90Degrees = New System.Windows.Forms.RadioButton
        Me.rad0Degrees = New System.Windows.Forms.RadioButton
        Me.btnStartBatch = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.chkConfirmEachPlot = New System.Windows.Forms.CheckBox
        Me.grpNumberCopies = New System.Windows.Forms.GroupBox
        Me.txtNumberCopies = New System.Windows.Forms.TextBox
        Me.Image1 = New System.Windows.Forms.PictureBox
        Me.btnHelp = New System.Windows.Forms.Button
        Me.grpCTBPlotStyles = New System.Windows.Forms.GroupBox
        Me.lstCTB_PlotStyleTable = New System.Windows.Forms.ListBox
        Me.btnr = New System.Windows.Forms.Button
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.lblHide1 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.lblHide2 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.lblHide3 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.grpExportedFileLocation = New System.Windows.Forms.GroupBox
        Me.chkExport = New System.Windows.Forms.CheckBox
        Me.btnSelectExportedFileLocation = New System.Windows.Forms.Button
        Me.txtExportedFileLocation = New System.Windows.Forms.TextBox
        Me.radUseInitialFileForExport = New System.Windows.Forms.RadioButton
        Me.radUseFolderForExport = New System.Windows.Forms.RadioButton
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblHide4 = New System.Windows.Forms.Label
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.grpPlotStamp = New System.Windows.Forms.GroupBox
        Me.cboPlotStamp = New System.Windows.Forms.ComboBox
        Me.grpeTransmit = New System.Windows.Forms.GroupBox
        Me.chkeTransmit = New System.Windows.Forms.CheckBox
        Me.grpModelPaperOptions = New System.Windows.Forms.GroupBox
        Me.Option25 = New System.Windows.Forms.RadioButton
        Me.Option24 = New System.Windows.Forms.RadioButton
        Me.Option23 = New System.Windows.Forms.RadioButton
        Me.Option22 = New System.Windows.Forms.RadioButton
        Me.Option21 = New System.Windows.Forms.RadioButton
        Me.tabFilesSelection_BatchResults = New System.Windows.Forms.TabControl
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.btnBatchResults_ExportToExcel = New System.Windows.Forms.Button
        Me.UserDGV1_BatchResults = New Base.UserDGV
        Me.tabAction = New System.Windows.Forms.TabControl
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.grpSTBPlotStyles = New System.Windows.Forms.GroupBox
        Me.lstSTB_PlotStyleTable = New System.Windows.Forms.ListBox
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.radZipFilesIndividually = New System.Windows.Forms.RadioButton
        Me.radUseThisName = New System.Windows.Forms.RadioButton
        Me.txtZipFileName = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.btnSelectZipFileLocation = New System.Windows.Forms.Button
        Me.txtZipFileLocation = New System.Windows.Forms.TextBox
        Me.TabPage21 = New System.Windows.Forms.TabPage
        Me.radReplace_Text__Multiple_Pairs = New System.Windows.Forms.RadioButton
        Me.radReplace_Text__1Pair = New System.Windows.Forms.RadioButton
        Me.GroupBox33 = New System.Windows.Forms.GroupBox
        Me.txtReplace_Text__Note = New System.Windows.Forms.TextBox
        Me.GroupBox32 = New System.Windows.Forms.GroupBox
        Me.radReplace_Text__Preview = New System.Windows.Forms.RadioButton
        Me.radReplace_Text__Replace = New System.Windows.Forms.RadioButton
        Me.GroupBox24 = New System.Windows.Forms.GroupBox
        Me.chkWholeWord = New System.Windows.Forms.CheckBox
        Me.chkCaseSensitive = New System.Windows.Forms.CheckBox
        Me.GroupBox23 = New System.Windows.Forms.GroupBox
        Me.chkAttributesPaperSpace = New System.Windows.Forms.CheckBox
        Me.chkTextModelSpace = New System.Windows.Forms.CheckBox
        Me.chkAttributesModelSpace = New System.Windows.Forms.CheckBox
        Me.chkTextPaperSpace = New System.Windows.Forms.CheckBox
        Me.chkTextBlockDefinitions = New System.Windows.Forms.CheckBox
        Me.grpReplace_Text__1Pair = New System.Windows.Forms.GroupBox
        Me.txtReplaceText = New System.Windows.Forms.TextBox
        Me.txtFindText = New System.Windows.Forms.TextBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.grpReplace_Text__Multiple_Pairs = New System.Windows.Forms.GroupBox
        Me.btnReplace_Text__Select_Source_ExcelFile = New System.Windows.Forms.Button
        Me.Label54 = New System.Windows.Forms.Label
        Me.txtReplace_Text__Select_Source_ExcelFile = New System.Windows.Forms.TextBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.txtReplace_Text__SheetNumber = New System.Windows.Forms.TextBox
        Me.txtReplace_Text__ReplaceTextColumn = New System.Windows.Forms.TextBox
        Me.txtReplace_Text__StartAtRow = New System.Windows.Forms.TextBox
        Me.txtReplace_Text__FindTextColumn = New System.Windows.Forms.TextBox
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.TabPage11 = New System.Windows.Forms.TabPage
        Me.chkPurgeAllAgain = New System.Windows.Forms.CheckBox
        Me.chkAuditAndFixErrors = New System.Windows.Forms.CheckBox
        Me.chkPurgeAll = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.TabPage13 = New System.Windows.Forms.TabPage
        Me.chkListBlockDefinitions_DetectEmptyBlockDefinition = New System.Windows.Forms.CheckBox
        Me.chkListBlockDefinitions_IncludeXref = New System.Windows.Forms.CheckBox
        Me.chkListBlockDefinitions_ListEntitiesPropertiesInsideBlocks = New System.Windows.Forms.CheckBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.TabPage14 = New System.Windows.Forms.TabPage
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtRenameBlockDefinitions_NewNameColumn = New System.Windows.Forms.TextBox
        Me.txtRenameBlockDefinitions_OldNameColumn = New System.Windows.Forms.TextBox
        Me.txtRenameBlockDefinitions_Sheet = New System.Windows.Forms.TextBox
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.btnRenameBlockDefinitions_SelectXls = New System.Windows.Forms.Button
        Me.txtRenameBlockDefinitions_ExcelFile = New System.Windows.Forms.TextBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.TabPage15 = New System.Windows.Forms.TabPage
        Me.chkListBlockReferences_DetectEmptyBlockReferences = New System.Windows.Forms.CheckBox
        Me.chkListBlockReferences_ListAttributes = New System.Windows.Forms.CheckBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.TabPage16 = New System.Windows.Forms.TabPage
        Me.radReplaceBlocks_PreserveExistingAttValues = New System.Windows.Forms.RadioButton
        Me.radReplaceBlocks_EmptyAttributesValues = New System.Windows.Forms.RadioButton
        Me.chkReplaceBlocks_PreserveDynamicPropValues = New System.Windows.Forms.CheckBox
        Me.chkReplaceBlocks_DeleteMatchedDefinitions = New System.Windows.Forms.CheckBox
        Me.chkReplaceBlocks_DeleteMatchedReferences = New System.Windows.Forms.CheckBox
        Me.txtReplaceBlocks_Suffix = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.chkReplaceBlocks_ModelSpace = New System.Windows.Forms.CheckBox
        Me.chkReplaceBlocks_AllPaperSpaces = New System.Windows.Forms.CheckBox
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.txtReplaceBlocks_TargetDrawing = New System.Windows.Forms.TextBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.btnReplaceBlocks_SourceDrawing = New System.Windows.Forms.Button
        Me.txtReplaceBlocks_SourceDrawing = New System.Windows.Forms.TextBox
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.TabPage12 = New System.Windows.Forms.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.TabPage17 = New System.Windows.Forms.TabPage
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.txtInsertAllBlocks_Height_BlockState = New System.Windows.Forms.TextBox
        Me.txtInsertAllBlocks_OffsetBetweenDynamicBlocksStates = New System.Windows.Forms.TextBox
        Me.chkInsertAllBlocks_InsertDynStatesNames = New System.Windows.Forms.CheckBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.chkInsertAllBlocks_InsertDynamicBlocksInAllTheirStates = New System.Windows.Forms.CheckBox
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.txtInsertAllBlocks_Height_BlockName = New System.Windows.Forms.TextBox
        Me.txtInsertAllBlocks_OffsetBetweenBlocksAndBlocksNames = New System.Windows.Forms.TextBox
        Me.txtInsertAllBlocks_OffsetBetweenBlocks = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.chkInsertAllBlocks_SkipStarBlocks = New System.Windows.Forms.CheckBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.chkInsertAllBlocks_InsertTextWithBlockNames = New System.Windows.Forms.CheckBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.TabPage18 = New System.Windows.Forms.TabPage
        Me.txtListXData_ApplicationName = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.TabPage19 = New System.Windows.Forms.TabPage
        Me.btnImport_Page_Setup__List_Page_Setups = New System.Windows.Forms.Button
        Me.GroupBox22 = New System.Windows.Forms.GroupBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.UserDGV1_ImportPageSetup = New Base.UserDGV
        Me.TabPage20 = New System.Windows.Forms.TabPage
        Me.lblBarCodes_Error = New System.Windows.Forms.Label
        Me.picBarCodes = New System.Windows.Forms.PictureBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.txtBarCodes_Text_to_encode = New System.Windows.Forms.TextBox
        Me.BarCodes_CopyToClipboard = New System.Windows.Forms.Button
        Me.Label50 = New System.Windows.Forms.Label
        Me.cboBarCodes_Type = New System.Windows.Forms.ComboBox
        Me.radUseFolderConvertion = New System.Windows.Forms.RadioButton
        Me.radUseFolderExport = New System.Windows.Forms.RadioButton
        Me.chkUse_Spooler = New System.Windows.Forms.CheckBox
        Me.ToolTipCustom1 = New ToolTipCustom.ToolTipCustom
        Me.LogButton1 = New Base.LogButton
        Me.btnReplace_Text__NoneSelect = New System.Windows.Forms.Button
        Me.btnReplace_Text__Select = New System.Windows.Forms.Button
        Me.GroupBox2.SuspendLayout()
        Me.grpMediaSizes.SuspendLayout()
        Me.tabFileSelection.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.grpPlotOffset.SuspendLayout()
        Me.grpPlotArea.SuspendLayout()
        Me.grpDrawing_Orientation.SuspendLayout()
        Me.grpNumberCopies.SuspendLayout()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCTBPlotStyles.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpExportedFileLocation.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.grpPlotStamp.SuspendLayout()
        Me.grpeTransmit.SuspendLayout()
        Me.grpModelPaperOptions.SuspendLayout()
        Me.tabFilesSelection_BatchResults.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.tabAction.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.grpSTBPlotStyles.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.TabPage21.SuspendLayout()
        Me.GroupBox33.SuspendLayout()
        Me.GroupBox32.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.grpReplace_Text__1Pair.SuspendLayout()
        Me.grpReplace_Text__Multiple_Pairs.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage13.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage14.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabPage15.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TabPage16.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.TabPage12.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage17.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.TabPage18.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.TabPage19.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.TabPage20.SuspendLayout()
        CType(Me.picBarCodes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.lstPlotDevices)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(6, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(320, 128)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Plot Devices / Export to"
        '
        'lstPlotDevices
        '
        Me.lstPlotDevices.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstPlotDevices.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstPlotDevices.FormattingEnabled = True
        Me.lstPlotDevices.Location = New System.Drawing.Point(6, 15)
        Me.lstPlotDevices.Name = "lstPlotDevices"
        Me.lstPlotDevices.Size = New System.Drawing.Size(308, 108)
        Me.lstPlotDevices.TabIndex = 0
        '
        'grpMediaSizes
        '
        Me.grpMediaSizes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpMediaSizes.Controls.Add(Me.lstMediaSizes)
        Me.grpMediaSizes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpMediaSizes.Location = New System.Drawing.Point(332, 4)
        Me.grpMediaSizes.Name = "grpMediaSizes"
        Me.grpMediaSizes.Size = New System.Drawing.Size(211, 128)
        Me.grpMediaSizes.TabIndex = 2
        Me.grpMediaSizes.TabStop = False
        Me.grpMediaSizes.Text = "Media Sizes"
        '
        'lstMediaSizes
        '
        Me.lstMediaSizes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstMediaSizes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstMediaSizes.FormattingEnabled = True
        Me.lstMediaSizes.Location = New System.Drawing.Point(6, 15)
        Me.lstMediaSizes.Name = "lstMediaSizes"
        Me.lstMediaSizes.Size = New System.Drawing.Size(199, 108)
        Me.lstMediaSizes.TabIndex = 1
        '
        'tabFileSelection
        '
        Me.tabFileSelection.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabFileSelection.Controls.Add(Me.TabPage1)
        Me.tabFileSelection.Controls.Add(Me.TabPage2)
        Me.tabFileSelection.Controls.Add(Me.TabPage3)
        Me.tabFileSelection.Controls.Add(Me.TabPage4)
        Me.tabFileSelection.Controls.Add(Me.TabPage5)
        Me.tabFileSelection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabFileSelection.Location = New System.Drawing.Point(6, 6)
        Me.tabFileSelection.Name = "tabFileSelection"
        Me.tabFileSelection.SelectedIndex = 0
        Me.tabFileSelection.Size = New System.Drawing.Size(856, 257)
        Me.tabFileSelection.TabIndex = 0
        Me.tabFileSelection.Tag = ""
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.btnPaste)
        Me.TabPage1.Controls.Add(Me.btnDragDrop_ExportToExcel)
        Me.TabPage1.Controls.Add(Me.UserDGV_DragDrop)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(848, 231)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Drag and Drop"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'btnPaste
        '
        Me.btnPaste.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPaste.FlatAppearance.BorderSize = 0
        Me.btnPaste.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPaste.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPaste.Location = New System.Drawing.Point(270, 204)
        Me.btnPaste.Name = "btnPaste"
        Me.btnPaste.Size = New System.Drawing.Size(108, 19)
        Me.btnPaste.TabIndex = 46
        Me.btnPaste.Text = "Paste from clipboard"
        Me.btnPaste.UseVisualStyleBackColor = True
        '
        'btnDragDrop_ExportToExcel
        '
        Me.btnDragDrop_ExportToExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDragDrop_ExportToExcel.Location = New System.Drawing.Point(609, 204)
        Me.btnDragDrop_ExportToExcel.Name = "btnDragDrop_ExportToExcel"
        Me.btnDragDrop_ExportToExcel.Size = New System.Drawing.Size(108, 19)
        Me.btnDragDrop_ExportToExcel.TabIndex = 37
        Me.btnDragDrop_ExportToExcel.Text = "Export to Excel"
        Me.btnDragDrop_ExportToExcel.UseVisualStyleBackColor = True
        '
        'UserDGV_DragDrop
        '
        Me.UserDGV_DragDrop.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UserDGV_DragDrop.Location = New System.Drawing.Point(6, 6)
        Me.UserDGV_DragDrop.Name = "UserDGV_DragDrop"
        Me.UserDGV_DragDrop.Size = New System.Drawing.Size(836, 219)
        Me.UserDGV_DragDrop.TabIndex = 35
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox9)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(848, 231)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Load List from Excel"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.GroupBox11)
        Me.GroupBox9.Controls.Add(Me.GroupBox10)
        Me.GroupBox9.Controls.Add(Me.Label5)
        Me.GroupBox9.Controls.Add(Me.Label4)
        Me.GroupBox9.Controls.Add(Me.Label3)
        Me.GroupBox9.Controls.Add(Me.txtReadStartAtRow)
        Me.GroupBox9.Controls.Add(Me.txtReadLookUpColumn)
        Me.GroupBox9.Controls.Add(Me.txtReadSheetNumber)
        Me.GroupBox9.Controls.Add(Me.btnLoadListfromExcel_SelectExcelFile)
        Me.GroupBox9.Controls.Add(Me.txtReadDataFromExcelFile)
        Me.GroupBox9.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(836, 219)
        Me.GroupBox9.TabIndex = 19
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Load Drawing List from Excel File:"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.optDuplicatesExcelYes)
        Me.GroupBox11.Controls.Add(Me.optDuplicatesExcelNo)
        Me.GroupBox11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox11.Location = New System.Drawing.Point(445, 71)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(103, 39)
        Me.GroupBox11.TabIndex = 22
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Print Duplicates:"
        '
        'optDuplicatesExcelYes
        '
        Me.optDuplicatesExcelYes.AutoSize = True
        Me.optDuplicatesExcelYes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optDuplicatesExcelYes.Location = New System.Drawing.Point(9, 17)
        Me.optDuplicatesExcelYes.Name = "optDuplicatesExcelYes"
        Me.optDuplicatesExcelYes.Size = New System.Drawing.Size(43, 17)
        Me.optDuplicatesExcelYes.TabIndex = 21
        Me.optDuplicatesExcelYes.Text = "Yes"
        Me.optDuplicatesExcelYes.UseVisualStyleBackColor = True
        '
        'optDuplicatesExcelNo
        '
        Me.optDuplicatesExcelNo.AutoSize = True
        Me.optDuplicatesExcelNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optDuplicatesExcelNo.Location = New System.Drawing.Point(58, 17)
        Me.optDuplicatesExcelNo.Name = "optDuplicatesExcelNo"
        Me.optDuplicatesExcelNo.Size = New System.Drawing.Size(39, 17)
        Me.optDuplicatesExcelNo.TabIndex = 22
        Me.optDuplicatesExcelNo.Text = "No"
        Me.optDuplicatesExcelNo.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.btnLoadListfromExcel_SelectFolder)
        Me.GroupBox10.Controls.Add(Me.txtLoadListfromExcel_UseFolder)
        Me.GroupBox10.Controls.Add(Me.optFileLocationInExcelLoadList)
        Me.GroupBox10.Controls.Add(Me.optUseFolderLoadList)
        Me.GroupBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox10.Location = New System.Drawing.Point(6, 126)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(824, 87)
        Me.GroupBox10.TabIndex = 16
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "File locations"
        '
        'btnLoadListfromExcel_SelectFolder
        '
        Me.btnLoadListfromExcel_SelectFolder.Location = New System.Drawing.Point(710, 27)
        Me.btnLoadListfromExcel_SelectFolder.Name = "btnLoadListfromExcel_SelectFolder"
        Me.btnLoadListfromExcel_SelectFolder.Size = New System.Drawing.Size(108, 23)
        Me.btnLoadListfromExcel_SelectFolder.TabIndex = 21
        Me.btnLoadListfromExcel_SelectFolder.Text = "Select folder"
        Me.btnLoadListfromExcel_SelectFolder.UseVisualStyleBackColor = True
        '
        'txtLoadListfromExcel_UseFolder
        '
        Me.txtLoadListfromExcel_UseFolder.Enabled = False
        Me.txtLoadListfromExcel_UseFolder.Location = New System.Drawing.Point(93, 58)
        Me.txtLoadListfromExcel_UseFolder.Name = "txtLoadListfromExcel_UseFolder"
        Me.txtLoadListfromExcel_UseFolder.Size = New System.Drawing.Size(725, 20)
        Me.txtLoadListfromExcel_UseFolder.TabIndex = 23
        '
        'optFileLocationInExcelLoadList
        '
        Me.optFileLocationInExcelLoadList.AutoSize = True
        Me.optFileLocationInExcelLoadList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optFileLocationInExcelLoadList.Location = New System.Drawing.Point(11, 26)
        Me.optFileLocationInExcelLoadList.Name = "optFileLocationInExcelLoadList"
        Me.optFileLocationInExcelLoadList.Size = New System.Drawing.Size(335, 17)
        Me.optFileLocationInExcelLoadList.TabIndex = 21
        Me.optFileLocationInExcelLoadList.Text = "File paths are included in the file name (part of the above column)."
        Me.optFileLocationInExcelLoadList.UseVisualStyleBackColor = True
        '
        'optUseFolderLoadList
        '
        Me.optUseFolderLoadList.AutoSize = True
        Me.optUseFolderLoadList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optUseFolderLoadList.Location = New System.Drawing.Point(11, 61)
        Me.optUseFolderLoadList.Name = "optUseFolderLoadList"
        Me.optUseFolderLoadList.Size = New System.Drawing.Size(76, 17)
        Me.optUseFolderLoadList.TabIndex = 22
        Me.optUseFolderLoadList.Text = "Use folder:"
        Me.optUseFolderLoadList.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(228, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(69, 13)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Start at Row:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(118, 50)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 13)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "From Column:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 13)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Sheet Number:"
        '
        'txtReadStartAtRow
        '
        Me.txtReadStartAtRow.Location = New System.Drawing.Point(249, 68)
        Me.txtReadStartAtRow.Name = "txtReadStartAtRow"
        Me.txtReadStartAtRow.Size = New System.Drawing.Size(27, 20)
        Me.txtReadStartAtRow.TabIndex = 19
        Me.txtReadStartAtRow.Text = "1"
        '
        'txtReadLookUpColumn
        '
        Me.txtReadLookUpColumn.Location = New System.Drawing.Point(141, 68)
        Me.txtReadLookUpColumn.Name = "txtReadLookUpColumn"
        Me.txtReadLookUpColumn.Size = New System.Drawing.Size(27, 20)
        Me.txtReadLookUpColumn.TabIndex = 19
        '
        'txtReadSheetNumber
        '
        Me.txtReadSheetNumber.Location = New System.Drawing.Point(35, 68)
        Me.txtReadSheetNumber.Name = "txtReadSheetNumber"
        Me.txtReadSheetNumber.Size = New System.Drawing.Size(27, 20)
        Me.txtReadSheetNumber.TabIndex = 19
        Me.txtReadSheetNumber.Text = "1"
        '
        'btnLoadListfromExcel_SelectExcelFile
        '
        Me.btnLoadListfromExcel_SelectExcelFile.Location = New System.Drawing.Point(716, 24)
        Me.btnLoadListfromExcel_SelectExcelFile.Name = "btnLoadListfromExcel_SelectExcelFile"
        Me.btnLoadListfromExcel_SelectExcelFile.Size = New System.Drawing.Size(108, 23)
        Me.btnLoadListfromExcel_SelectExcelFile.TabIndex = 18
        Me.btnLoadListfromExcel_SelectExcelFile.Text = "Select Excel File"
        Me.btnLoadListfromExcel_SelectExcelFile.UseVisualStyleBackColor = True
        '
        'txtReadDataFromExcelFile
        '
        Me.txtReadDataFromExcelFile.Location = New System.Drawing.Point(11, 27)
        Me.txtReadDataFromExcelFile.Name = "txtReadDataFromExcelFile"
        Me.txtReadDataFromExcelFile.Size = New System.Drawing.Size(699, 20)
        Me.txtReadDataFromExcelFile.TabIndex = 17
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.btnSearchFolders_ExportToExcel)
        Me.TabPage3.Controls.Add(Me.txtSelectFolderSearchFoldersTab)
        Me.TabPage3.Controls.Add(Me.Label1)
        Me.TabPage3.Controls.Add(Me.btnSearchFolders_SelectFiles)
        Me.TabPage3.Controls.Add(Me.btnSearchFolders_SelectFolder)
        Me.TabPage3.Controls.Add(Me.chkUseSubFolders)
        Me.TabPage3.Controls.Add(Me.UserDGV1_SearchFolders)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(848, 231)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Search Folders"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'btnSearchFolders_ExportToExcel
        '
        Me.btnSearchFolders_ExportToExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSearchFolders_ExportToExcel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearchFolders_ExportToExcel.Location = New System.Drawing.Point(609, 204)
        Me.btnSearchFolders_ExportToExcel.Name = "btnSearchFolders_ExportToExcel"
        Me.btnSearchFolders_ExportToExcel.Size = New System.Drawing.Size(108, 19)
        Me.btnSearchFolders_ExportToExcel.TabIndex = 50
        Me.btnSearchFolders_ExportToExcel.Text = "Export to Excel"
        Me.btnSearchFolders_ExportToExcel.UseVisualStyleBackColor = True
        '
        'txtSelectFolderSearchFoldersTab
        '
        Me.txtSelectFolderSearchFoldersTab.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSelectFolderSearchFoldersTab.Location = New System.Drawing.Point(295, 12)
        Me.txtSelectFolderSearchFoldersTab.Name = "txtSelectFolderSearchFoldersTab"
        Me.txtSelectFolderSearchFoldersTab.Size = New System.Drawing.Size(25, 20)
        Me.txtSelectFolderSearchFoldersTab.TabIndex = 45
        Me.txtSelectFolderSearchFoldersTab.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtSelectFolderSearchFoldersTab.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(109, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 13)
        Me.Label1.TabIndex = 49
        Me.Label1.Text = "or"
        '
        'btnSearchFolders_SelectFiles
        '
        Me.btnSearchFolders_SelectFiles.Location = New System.Drawing.Point(11, 10)
        Me.btnSearchFolders_SelectFiles.Name = "btnSearchFolders_SelectFiles"
        Me.btnSearchFolders_SelectFiles.Size = New System.Drawing.Size(92, 23)
        Me.btnSearchFolders_SelectFiles.TabIndex = 47
        Me.btnSearchFolders_SelectFiles.Text = "Select files"
        Me.btnSearchFolders_SelectFiles.UseVisualStyleBackColor = True
        '
        'btnSearchFolders_SelectFolder
        '
        Me.btnSearchFolders_SelectFolder.Location = New System.Drawing.Point(131, 10)
        Me.btnSearchFolders_SelectFolder.Name = "btnSearchFolders_SelectFolder"
        Me.btnSearchFolders_SelectFolder.Size = New System.Drawing.Size(92, 23)
        Me.btnSearchFolders_SelectFolder.TabIndex = 48
        Me.btnSearchFolders_SelectFolder.Text = "Select folder"
        Me.btnSearchFolders_SelectFolder.UseVisualStyleBackColor = True
        '
        'chkUseSubFolders
        '
        Me.chkUseSubFolders.AutoSize = True
        Me.chkUseSubFolders.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseSubFolders.Location = New System.Drawing.Point(236, 14)
        Me.chkUseSubFolders.Name = "chkUseSubFolders"
        Me.chkUseSubFolders.Size = New System.Drawing.Size(114, 17)
        Me.chkUseSubFolders.TabIndex = 46
        Me.chkUseSubFolders.Text = "Include Subfolders"
        Me.chkUseSubFolders.UseVisualStyleBackColor = True
        '
        'UserDGV1_SearchFolders
        '
        Me.UserDGV1_SearchFolders.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UserDGV1_SearchFolders.Location = New System.Drawing.Point(6, 39)
        Me.UserDGV1_SearchFolders.Name = "UserDGV1_SearchFolders"
        Me.UserDGV1_SearchFolders.Size = New System.Drawing.Size(836, 186)
        Me.UserDGV1_SearchFolders.TabIndex = 51
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.chkCloseAllFiles)
        Me.TabPage4.Controls.Add(Me.optProcessAllOpenDoc)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(848, 231)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "All Open Drawings"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'chkCloseAllFiles
        '
        Me.chkCloseAllFiles.AutoSize = True
        Me.chkCloseAllFiles.Location = New System.Drawing.Point(32, 55)
        Me.chkCloseAllFiles.Name = "chkCloseAllFiles"
        Me.chkCloseAllFiles.Size = New System.Drawing.Size(231, 17)
        Me.chkCloseAllFiles.TabIndex = 24
        Me.chkCloseAllFiles.Text = "Close all files when finished (without saving)"
        Me.chkCloseAllFiles.UseVisualStyleBackColor = True
        '
        'optProcessAllOpenDoc
        '
        Me.optProcessAllOpenDoc.AutoSize = True
        Me.optProcessAllOpenDoc.Location = New System.Drawing.Point(32, 32)
        Me.optProcessAllOpenDoc.Name = "optProcessAllOpenDoc"
        Me.optProcessAllOpenDoc.Size = New System.Drawing.Size(148, 17)
        Me.optProcessAllOpenDoc.TabIndex = 23
        Me.optProcessAllOpenDoc.TabStop = True
        Me.optProcessAllOpenDoc.Text = "Process all open drawings"
        Me.optProcessAllOpenDoc.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.optProcessActiveDoc)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(848, 231)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Active Drawing"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'optProcessActiveDoc
        '
        Me.optProcessActiveDoc.AutoSize = True
        Me.optProcessActiveDoc.Checked = True
        Me.optProcessActiveDoc.Location = New System.Drawing.Point(32, 32)
        Me.optProcessActiveDoc.Name = "optProcessActiveDoc"
        Me.optProcessActiveDoc.Size = New System.Drawing.Size(157, 17)
        Me.optProcessActiveDoc.TabIndex = 20
        Me.optProcessActiveDoc.TabStop = True
        Me.optProcessActiveDoc.Text = "Process active drawing only"
        Me.optProcessActiveDoc.UseVisualStyleBackColor = True
        '
        'grpPlotOffset
        '
        Me.grpPlotOffset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpPlotOffset.Controls.Add(Me.txtPlotOffset_X)
        Me.grpPlotOffset.Controls.Add(Me.txtPlotOffset_Y)
        Me.grpPlotOffset.Controls.Add(Me.Label45)
        Me.grpPlotOffset.Controls.Add(Me.Label46)
        Me.grpPlotOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpPlotOffset.Location = New System.Drawing.Point(129, 629)
        Me.grpPlotOffset.Name = "grpPlotOffset"
        Me.grpPlotOffset.Size = New System.Drawing.Size(122, 40)
        Me.grpPlotOffset.TabIndex = 11
        Me.grpPlotOffset.TabStop = False
        Me.grpPlotOffset.Text = "Plot Offset:"
        '
        'txtPlotOffset_X
        '
        Me.txtPlotOffset_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlotOffset_X.Location = New System.Drawing.Point(18, 13)
        Me.txtPlotOffset_X.Name = "txtPlotOffset_X"
        Me.txtPlotOffset_X.Size = New System.Drawing.Size(38, 20)
        Me.txtPlotOffset_X.TabIndex = 0
        Me.txtPlotOffset_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPlotOffset_Y
        '
        Me.txtPlotOffset_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlotOffset_Y.Location = New System.Drawing.Point(79, 13)
        Me.txtPlotOffset_Y.Name = "txtPlotOffset_Y"
        Me.txtPlotOffset_Y.Size = New System.Drawing.Size(38, 20)
        Me.txtPlotOffset_Y.TabIndex = 1
        Me.txtPlotOffset_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(63, 16)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(17, 13)
        Me.Label45.TabIndex = 1
        Me.Label45.Text = "Y:"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(2, 16)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(17, 13)
        Me.Label46.TabIndex = 1
        Me.Label46.Text = "X:"
        '
        'grpPlotArea
        '
        Me.grpPlotArea.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpPlotArea.Controls.Add(Me.lstPlotArea)
        Me.grpPlotArea.Controls.Add(Me.chkCenterPlot)
        Me.grpPlotArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpPlotArea.Location = New System.Drawing.Point(18, 543)
        Me.grpPlotArea.Name = "grpPlotArea"
        Me.grpPlotArea.Size = New System.Drawing.Size(105, 126)
        Me.grpPlotArea.TabIndex = 4
        Me.grpPlotArea.TabStop = False
        Me.grpPlotArea.Text = "Plot Area:"
        '
        'lstPlotArea
        '
        Me.lstPlotArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstPlotArea.FormattingEnabled = True
        Me.lstPlotArea.Location = New System.Drawing.Point(9, 16)
        Me.lstPlotArea.Name = "lstPlotArea"
        Me.lstPlotArea.Size = New System.Drawing.Size(89, 69)
        Me.lstPlotArea.TabIndex = 0
        '
        'chkCenterPlot
        '
        Me.chkCenterPlot.AutoSize = True
        Me.chkCenterPlot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCenterPlot.Location = New System.Drawing.Point(17, 93)
        Me.chkCenterPlot.Name = "chkCenterPlot"
        Me.chkCenterPlot.Size = New System.Drawing.Size(77, 17)
        Me.chkCenterPlot.TabIndex = 6
        Me.chkCenterPlot.Text = "Center plot"
        Me.chkCenterPlot.UseVisualStyleBackColor = True
        '
        'grpDrawing_Orientation
        '
        Me.grpDrawing_Orientation.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpDrawing_Orientation.Controls.Add(Me.radAutoSelectOrientation)
        Me.grpDrawing_Orientation.Controls.Add(Me.rad90Degrees)
        Me.grpDrawing_Orientation.Controls.Add(Me.rad0Degrees)
        Me.grpDrawing_Orientation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDrawing_Orientation.Location = New System.Drawing.Point(129, 543)
        Me.grpDrawing_Orientation.Name = "grpDrawing_Orientation"
        Me.grpDrawing_Orientation.Size = New System.Drawing.Size(122, 85)
        Me.grpDrawing_Orientation.TabIndex = 5
        Me.grpDrawing_Orientation.TabStop = False
        Me.grpDrawing_Orientation.Text = "Drawing Orientation:"
        '
        'radAutoSelectOrientation
        '
        Me.radAutoSelectOrientation.AutoSize = True
        Me.radAutoSelectOrientation.Checked = True
        Me.radAutoSelectOrientation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radAutoSelectOrientation.Location = New System.Drawing.Point(21, 25)
        Me.radAutoSelectOrientation.Name = "radAutoSelectOrientation"
        Me.radAutoSelectOrientation.Size = New System.Drawing.Size(80, 17)
        Me.radAutoSelectOrientation.TabIndex = 13
        Me.radAutoSelectOrientation.TabStop = True
        Me.radAutoSelectOrientation.Text = "Auto Select"
        Me.radAutoSelectOrientation.UseVisualStyleBackColor = True
        '
        'rad90Degrees
        '
        Me.rad90Degrees.AutoSize = True
        Me.rad90Degrees.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad90Degrees.Location = New System.Drawing.Point(21, 63)
        Me.rad90Degrees.Name = "rad90Degrees"
        Me.rad90Degrees.Size = New System.Drawing.Size(78, 17)
        Me.rad90Degrees.TabIndex = 1
        Me.rad90Degrees.Text = "Landscape"
        Me.rad90Degrees.UseVisualStyleBackColor = True
        '
        'rad0Degrees
        '
        Me.rad0Degrees.AutoSize = True
        Me.rad0Degrees.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad0Degrees.Location = New System.Drawing.Point(21, 44)
        Me.rad0Degrees.Name = "rad0Degrees"
        Me.rad0Degrees.Size = New System.Drawing.Size(58, 17)
        Me.rad0Degrees.TabIndex = 0
        Me.rad0Degrees.Text = "Portrait"
        Me.rad0Degrees.UseVisualStyleBackColor = True
        '
        'btnStartBatch
        '
        Me.btnStartBatch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStartBatch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStartBatch.Enabled = False
        Me.btnStartBatch.Location = New System.Drawing.Point(756, 550)
        Me.btnStartBatch.Name = "btnStartBatch"
        Me.btnStartBatch.Size = New System.Drawing.Size(108, 23)
        Me.btnStartBatch.TabIndex = 8
        Me.btnStartBatch.Text = "Start Batch"
        Me.btnStartBatch.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(756, 639)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(108, 23)
        Me.btnExit.TabIndex = 9
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'chkConfirmEachPlot
        '
        Me.chkConfirmEachPlot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkConfirmEachPlot.AutoSize = True
        Me.chkConfirmEachPlot.Location = New System.Drawing.Point(758, 587)
        Me.chkConfirmEachPlot.Name = "chkConfirmEachPlot"
        Me.chkConfirmEachPlot.Size = New System.Drawing.Size(108, 17)
        Me.chkConfirmEachPlot.TabIndex = 10
        Me.chkConfirmEachPlot.Text = "Confirm each plot"
        Me.chkConfirmEachPlot.UseVisualStyleBackColor = True
        '
        'grpNumberCopies
        '
        Me.grpNumberCopies.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpNumberCopies.Controls.Add(Me.txtNumberCopies)
        Me.grpNumberCopies.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpNumberCopies.Location = New System.Drawing.Point(435, 543)
        Me.grpNumberCopies.Name = "grpNumberCopies"
        Me.grpNumberCopies.Size = New System.Drawing.Size(84, 52)
        Me.grpNumberCopies.TabIndex = 11
        Me.grpNumberCopies.TabStop = False
        Me.grpNumberCopies.Text = "Number of Copies:"
        '
        'txtNumberCopies
        '
        Me.txtNumberCopies.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumberCopies.Location = New System.Drawing.Point(10, 29)
        Me.txtNumberCopies.Name = "txtNumberCopies"
        Me.txtNumberCopies.Size = New System.Drawing.Size(68, 20)
        Me.txtNumberCopies.TabIndex = 0
        Me.txtNumberCopies.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Image1
        '
        Me.Image1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(839, 4)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(56, 33)
        Me.Image1.TabIndex = 14
        Me.Image1.TabStop = False
        '
        'btnHelp
        '
        Me.btnHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnHelp.Location = New System.Drawing.Point(756, 610)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(108, 23)
        Me.btnHelp.TabIndex = 15
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'grpCTBPlotStyles
        '
        Me.grpCTBPlotStyles.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpCTBPlotStyles.Controls.Add(Me.lstCTB_PlotStyleTable)
        Me.grpCTBPlotStyles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCTBPlotStyles.Location = New System.Drawing.Point(549, 4)
        Me.grpCTBPlotStyles.Name = "grpCTBPlotStyles"
        Me.grpCTBPlotStyles.Size = New System.Drawing.Size(153, 128)
        Me.grpCTBPlotStyles.TabIndex = 2
        Me.grpCTBPlotStyles.TabStop = False
        Me.grpCTBPlotStyles.Text = "CTB Plot Styles"
        '
        'lstCTB_PlotStyleTable
        '
        Me.lstCTB_PlotStyleTable.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstCTB_PlotStyleTable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCTB_PlotStyleTable.FormattingEnabled = True
        Me.lstCTB_PlotStyleTable.Location = New System.Drawing.Point(6, 15)
        Me.lstCTB_PlotStyleTable.Name = "lstCTB_PlotStyleTable"
        Me.lstCTB_PlotStyleTable.Size = New System.Drawing.Size(141, 108)
        Me.lstCTB_PlotStyleTable.TabIndex = 1
        '
        'btnr
        '
        Me.btnr.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnr.Location = New System.Drawing.Point(644, 550)
        Me.btnr.Name = "btnr"
        Me.btnr.Size = New System.Drawing.Size(108, 23)
        Me.btnr.TabIndex = 24
        Me.btnr.Text = "Register"
        Me.btnr.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.MintCream
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.OutsetDouble
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblHide1, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label16, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label18, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox1, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(-452, 91)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(465, 162)
        Me.TableLayoutPanel1.TabIndex = 29
        '
        'lblHide1
        '
        Me.lblHide1.AutoSize = True
        Me.lblHide1.BackColor = System.Drawing.Color.DarkOrange
        Me.lblHide1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHide1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHide1.Location = New System.Drawing.Point(29, 131)
        Me.lblHide1.Name = "lblHide1"
        Me.lblHide1.Size = New System.Drawing.Size(430, 28)
        Me.lblHide1.TabIndex = 1
        Me.lblHide1.Text = "Click here to hide these instructions; click again to re-display."
        Me.lblHide1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Location = New System.Drawing.Point(29, 3)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(17, 18)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "1"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(29, 24)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(425, 104)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = resources.GetString("Label18.Text")
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(6, 27)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(14, 98)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 33
        Me.PictureBox1.TabStop = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.MintCream
        Me.TableLayoutPanel2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.OutsetPartial
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox2, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblHide2, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label7, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8, 1, 1)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(-452, 288)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(465, 140)
        Me.TableLayoutPanel2.TabIndex = 30
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(6, 32)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(14, 62)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox2.TabIndex = 32
        Me.PictureBox2.TabStop = False
        '
        'lblHide2
        '
        Me.lblHide2.AutoSize = True
        Me.lblHide2.BackColor = System.Drawing.Color.DarkOrange
        Me.lblHide2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHide2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHide2.Location = New System.Drawing.Point(29, 105)
        Me.lblHide2.Name = "lblHide2"
        Me.lblHide2.Size = New System.Drawing.Size(430, 32)
        Me.lblHide2.TabIndex = 1
        Me.lblHide2.Text = "Click here to hide these instructions; click again to re-display."
        Me.lblHide2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(29, 3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(17, 18)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "2"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(29, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(423, 78)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = resources.GetString("Label8.Text")
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.MintCream
        Me.TableLayoutPanel3.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.OutsetDouble
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.lblHide3, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label17, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label22, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.PictureBox3, 0, 1)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(-452, 445)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(465, 113)
        Me.TableLayoutPanel3.TabIndex = 31
        '
        'lblHide3
        '
        Me.lblHide3.AutoSize = True
        Me.lblHide3.BackColor = System.Drawing.Color.DarkOrange
        Me.lblHide3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHide3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHide3.Location = New System.Drawing.Point(29, 79)
        Me.lblHide3.Name = "lblHide3"
        Me.lblHide3.Size = New System.Drawing.Size(430, 31)
        Me.lblHide3.TabIndex = 1
        Me.lblHide3.Text = "Click here to hide these instructions; click again to re-display."
        Me.lblHide3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.Location = New System.Drawing.Point(29, 3)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(17, 18)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "3"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(29, 24)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(420, 52)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = resources.GetString("Label22.Text")
        '
        'PictureBox3
        '
        Me.PictureBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(6, 27)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(14, 46)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox3.TabIndex = 34
        Me.PictureBox3.TabStop = False
        '
        'grpExportedFileLocation
        '
        Me.grpExportedFileLocation.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpExportedFileLocation.Controls.Add(Me.chkExport)
        Me.grpExportedFileLocation.Controls.Add(Me.btnSelectExportedFileLocation)
        Me.grpExportedFileLocation.Controls.Add(Me.txtExportedFileLocation)
        Me.grpExportedFileLocation.Controls.Add(Me.radUseInitialFileForExport)
        Me.grpExportedFileLocation.Controls.Add(Me.radUseFolderForExport)
        Me.grpExportedFileLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpExportedFileLocation.Location = New System.Drawing.Point(6, 133)
        Me.grpExportedFileLocation.Name = "grpExportedFileLocation"
        Me.grpExportedFileLocation.Size = New System.Drawing.Size(855, 60)
        Me.grpExportedFileLocation.TabIndex = 29
        Me.grpExportedFileLocation.TabStop = False
        Me.grpExportedFileLocation.Text = "Exported File Location:"
        '
        'chkExport
        '
        Me.chkExport.AutoSize = True
        Me.chkExport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkExport.Location = New System.Drawing.Point(6, 17)
        Me.chkExport.Name = "chkExport"
        Me.chkExport.Size = New System.Drawing.Size(56, 17)
        Me.chkExport.TabIndex = 28
        Me.chkExport.Text = "Export"
        Me.chkExport.UseVisualStyleBackColor = True
        '
        'btnSelectExportedFileLocation
        '
        Me.btnSelectExportedFileLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectExportedFileLocation.Location = New System.Drawing.Point(732, 33)
        Me.btnSelectExportedFileLocation.Name = "btnSelectExportedFileLocation"
        Me.btnSelectExportedFileLocation.Size = New System.Drawing.Size(108, 23)
        Me.btnSelectExportedFileLocation.TabIndex = 21
        Me.btnSelectExportedFileLocation.Text = "Select folder"
        Me.btnSelectExportedFileLocation.UseVisualStyleBackColor = True
        '
        'txtExportedFileLocation
        '
        Me.txtExportedFileLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExportedFileLocation.Location = New System.Drawing.Point(284, 35)
        Me.txtExportedFileLocation.Name = "txtExportedFileLocation"
        Me.txtExportedFileLocation.Size = New System.Drawing.Size(436, 20)
        Me.txtExportedFileLocation.TabIndex = 23
        '
        'radUseInitialFileForExport
        '
        Me.radUseInitialFileForExport.AutoSize = True
        Me.radUseInitialFileForExport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radUseInitialFileForExport.Location = New System.Drawing.Point(6, 36)
        Me.radUseInitialFileForExport.Name = "radUseInitialFileForExport"
        Me.radUseInitialFileForExport.Size = New System.Drawing.Size(173, 17)
        Me.radUseInitialFileForExport.TabIndex = 21
        Me.radUseInitialFileForExport.Text = "Use initial AutoCAD file location"
        Me.radUseInitialFileForExport.UseVisualStyleBackColor = True
        '
        'radUseFolderForExport
        '
        Me.radUseFolderForExport.AutoSize = True
        Me.radUseFolderForExport.Checked = True
        Me.radUseFolderForExport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radUseFolderForExport.Location = New System.Drawing.Point(208, 36)
        Me.radUseFolderForExport.Name = "radUseFolderForExport"
        Me.radUseFolderForExport.Size = New System.Drawing.Size(76, 17)
        Me.radUseFolderForExport.TabIndex = 22
        Me.radUseFolderForExport.TabStop = True
        Me.radUseFolderForExport.Text = "Use folder:"
        Me.radUseFolderForExport.UseVisualStyleBackColor = True
        '
        'PictureBox4
        '
        Me.PictureBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(6, 27)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(14, 33)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox4.TabIndex = 34
        Me.PictureBox4.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(29, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(401, 39)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = resources.GetString("Label9.Text")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(29, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 18)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "4"
        '
        'lblHide4
        '
        Me.lblHide4.AutoSize = True
        Me.lblHide4.BackColor = System.Drawing.Color.DarkOrange
        Me.lblHide4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHide4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHide4.Location = New System.Drawing.Point(29, 66)
        Me.lblHide4.Name = "lblHide4"
        Me.lblHide4.Size = New System.Drawing.Size(430, 28)
        Me.lblHide4.TabIndex = 1
        Me.lblHide4.Text = "Click here to hide these instructions; click again to re-display."
        Me.lblHide4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.BackColor = System.Drawing.Color.MintCream
        Me.TableLayoutPanel4.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.OutsetDouble
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.lblHide4, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label2, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label9, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.PictureBox4, 0, 1)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(-452, 568)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 3
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(465, 97)
        Me.TableLayoutPanel4.TabIndex = 31
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 670)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(899, 22)
        Me.StatusStrip1.TabIndex = 32
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(12, 17)
        Me.ToolStripStatusLabel1.Text = "-"
        '
        'grpPlotStamp
        '
        Me.grpPlotStamp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpPlotStamp.Controls.Add(Me.cboPlotStamp)
        Me.grpPlotStamp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpPlotStamp.Location = New System.Drawing.Point(435, 616)
        Me.grpPlotStamp.Name = "grpPlotStamp"
        Me.grpPlotStamp.Size = New System.Drawing.Size(200, 52)
        Me.grpPlotStamp.TabIndex = 11
        Me.grpPlotStamp.TabStop = False
        Me.grpPlotStamp.Text = "Plot Stamp: "
        '
        'cboPlotStamp
        '
        Me.cboPlotStamp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPlotStamp.FormattingEnabled = True
        Me.cboPlotStamp.Location = New System.Drawing.Point(6, 21)
        Me.cboPlotStamp.Name = "cboPlotStamp"
        Me.cboPlotStamp.Size = New System.Drawing.Size(188, 21)
        Me.cboPlotStamp.TabIndex = 1
        '
        'grpeTransmit
        '
        Me.grpeTransmit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpeTransmit.Controls.Add(Me.chkeTransmit)
        Me.grpeTransmit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpeTransmit.Location = New System.Drawing.Point(525, 544)
        Me.grpeTransmit.Name = "grpeTransmit"
        Me.grpeTransmit.Size = New System.Drawing.Size(107, 54)
        Me.grpeTransmit.TabIndex = 33
        Me.grpeTransmit.TabStop = False
        Me.grpeTransmit.Text = "eTransmit"
        '
        'chkeTransmit
        '
        Me.chkeTransmit.AutoSize = True
        Me.chkeTransmit.Location = New System.Drawing.Point(31, 24)
        Me.chkeTransmit.Name = "chkeTransmit"
        Me.chkeTransmit.Size = New System.Drawing.Size(42, 17)
        Me.chkeTransmit.TabIndex = 23
        Me.chkeTransmit.Text = "On"
        Me.chkeTransmit.UseVisualStyleBackColor = True
        '
        'grpModelPaperOptions
        '
        Me.grpModelPaperOptions.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpModelPaperOptions.Controls.Add(Me.Option25)
        Me.grpModelPaperOptions.Controls.Add(Me.Option24)
        Me.grpModelPaperOptions.Controls.Add(Me.Option23)
        Me.grpModelPaperOptions.Controls.Add(Me.Option22)
        Me.grpModelPaperOptions.Controls.Add(Me.Option21)
        Me.grpModelPaperOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpModelPaperOptions.Location = New System.Drawing.Point(257, 543)
        Me.grpModelPaperOptions.Name = "grpModelPaperOptions"
        Me.grpModelPaperOptions.Size = New System.Drawing.Size(172, 126)
        Me.grpModelPaperOptions.TabIndex = 34
        Me.grpModelPaperOptions.TabStop = False
        Me.grpModelPaperOptions.Text = "Model / Paper Space"
        '
        'Option25
        '
        Me.Option25.AutoSize = True
        Me.Option25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Option25.Location = New System.Drawing.Point(16, 103)
        Me.Option25.Name = "Option25"
        Me.Option25.Size = New System.Drawing.Size(148, 17)
        Me.Option25.TabIndex = 4
        Me.Option25.Text = "Model + All Paper Layouts"
        Me.Option25.UseVisualStyleBackColor = True
        '
        'Option24
        '
        Me.Option24.AutoSize = True
        Me.Option24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Option24.Location = New System.Drawing.Point(16, 81)
        Me.Option24.Name = "Option24"
        Me.Option24.Size = New System.Drawing.Size(107, 17)
        Me.Option24.TabIndex = 3
        Me.Option24.Text = "All Paper Layouts"
        Me.Option24.UseVisualStyleBackColor = True
        '
        'Option23
        '
        Me.Option23.AutoSize = True
        Me.Option23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Option23.Location = New System.Drawing.Point(16, 59)
        Me.Option23.Name = "Option23"
        Me.Option23.Size = New System.Drawing.Size(111, 17)
        Me.Option23.TabIndex = 2
        Me.Option23.Text = "Paper Space Only"
        Me.Option23.UseVisualStyleBackColor = True
        '
        'Option22
        '
        Me.Option22.AutoSize = True
        Me.Option22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Option22.Location = New System.Drawing.Point(16, 37)
        Me.Option22.Name = "Option22"
        Me.Option22.Size = New System.Drawing.Size(112, 17)
        Me.Option22.TabIndex = 1
        Me.Option22.Text = "Model Space Only"
        Me.Option22.UseVisualStyleBackColor = True
        '
        'Option21
        '
        Me.Option21.AutoSize = True
        Me.Option21.Checked = True
        Me.Option21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Option21.Location = New System.Drawing.Point(16, 15)
        Me.Option21.Name = "Option21"
        Me.Option21.Size = New System.Drawing.Size(89, 17)
        Me.Option21.TabIndex = 0
        Me.Option21.TabStop = True
        Me.Option21.Text = "Active Space"
        Me.Option21.UseVisualStyleBackColor = True
        '
        'tabFilesSelection_BatchResults
        '
        Me.tabFilesSelection_BatchResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabFilesSelection_BatchResults.Controls.Add(Me.TabPage7)
        Me.tabFilesSelection_BatchResults.Controls.Add(Me.TabPage8)
        Me.tabFilesSelection_BatchResults.Location = New System.Drawing.Point(14, 12)
        Me.tabFilesSelection_BatchResults.Name = "tabFilesSelection_BatchResults"
        Me.tabFilesSelection_BatchResults.SelectedIndex = 0
        Me.tabFilesSelection_BatchResults.Size = New System.Drawing.Size(875, 295)
        Me.tabFilesSelection_BatchResults.TabIndex = 35
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.tabFileSelection)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(867, 269)
        Me.TabPage7.TabIndex = 0
        Me.TabPage7.Text = "Files Selection"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.btnBatchResults_ExportToExcel)
        Me.TabPage8.Controls.Add(Me.UserDGV1_BatchResults)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(867, 269)
        Me.TabPage8.TabIndex = 1
        Me.TabPage8.Text = "Batch Results"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'btnBatchResults_ExportToExcel
        '
        Me.btnBatchResults_ExportToExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBatchResults_ExportToExcel.Location = New System.Drawing.Point(629, 242)
        Me.btnBatchResults_ExportToExcel.Name = "btnBatchResults_ExportToExcel"
        Me.btnBatchResults_ExportToExcel.Size = New System.Drawing.Size(108, 19)
        Me.btnBatchResults_ExportToExcel.TabIndex = 37
        Me.btnBatchResults_ExportToExcel.Text = "Export to Excel"
        Me.btnBatchResults_ExportToExcel.UseVisualStyleBackColor = True
        '
        'UserDGV1_BatchResults
        '
        Me.UserDGV1_BatchResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UserDGV1_BatchResults.Location = New System.Drawing.Point(6, 6)
        Me.UserDGV1_BatchResults.Name = "UserDGV1_BatchResults"
        Me.UserDGV1_BatchResults.Size = New System.Drawing.Size(855, 257)
        Me.UserDGV1_BatchResults.TabIndex = 35
        '
        'tabAction
        '
        Me.tabAction.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabAction.Controls.Add(Me.TabPage9)
        Me.tabAction.Controls.Add(Me.TabPage10)
        Me.tabAction.Controls.Add(Me.TabPage21)
        Me.tabAction.Controls.Add(Me.TabPage6)
        Me.tabAction.Controls.Add(Me.TabPage11)
        Me.tabAction.Controls.Add(Me.TabPage13)
        Me.tabAction.Controls.Add(Me.TabPage14)
        Me.tabAction.Controls.Add(Me.TabPage15)
        Me.tabAction.Controls.Add(Me.TabPage16)
        Me.tabAction.Controls.Add(Me.TabPage12)
        Me.tabAction.Controls.Add(Me.TabPage17)
        Me.tabAction.Controls.Add(Me.TabPage18)
        Me.tabAction.Controls.Add(Me.TabPage19)
        Me.tabAction.Controls.Add(Me.TabPage20)
        Me.tabAction.Location = New System.Drawing.Point(14, 313)
        Me.tabAction.Name = "tabAction"
        Me.tabAction.SelectedIndex = 0
        Me.tabAction.Size = New System.Drawing.Size(875, 226)
        Me.tabAction.TabIndex = 36
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.GroupBox2)
        Me.TabPage9.Controls.Add(Me.grpSTBPlotStyles)
        Me.TabPage9.Controls.Add(Me.grpCTBPlotStyles)
        Me.TabPage9.Controls.Add(Me.grpMediaSizes)
        Me.TabPage9.Controls.Add(Me.grpExportedFileLocation)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(867, 200)
        Me.TabPage9.TabIndex = 0
        Me.TabPage9.Text = "Plot / Export"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'grpSTBPlotStyles
        '
        Me.grpSTBPlotStyles.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpSTBPlotStyles.Controls.Add(Me.lstSTB_PlotStyleTable)
        Me.grpSTBPlotStyles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSTBPlotStyles.Location = New System.Drawing.Point(708, 4)
        Me.grpSTBPlotStyles.Name = "grpSTBPlotStyles"
        Me.grpSTBPlotStyles.Size = New System.Drawing.Size(153, 128)
        Me.grpSTBPlotStyles.TabIndex = 2
        Me.grpSTBPlotStyles.TabStop = False
        Me.grpSTBPlotStyles.Text = "STB Plot Styles"
        '
        'lstSTB_PlotStyleTable
        '
        Me.lstSTB_PlotStyleTable.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstSTB_PlotStyleTable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSTB_PlotStyleTable.FormattingEnabled = True
        Me.lstSTB_PlotStyleTable.Location = New System.Drawing.Point(6, 15)
        Me.lstSTB_PlotStyleTable.Name = "lstSTB_PlotStyleTable"
        Me.lstSTB_PlotStyleTable.Size = New System.Drawing.Size(141, 108)
        Me.lstSTB_PlotStyleTable.TabIndex = 1
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.GroupBox4)
        Me.TabPage10.Controls.Add(Me.GroupBox18)
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(867, 200)
        Me.TabPage10.TabIndex = 1
        Me.TabPage10.Text = "Zip"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.radZipFilesIndividually)
        Me.GroupBox4.Controls.Add(Me.radUseThisName)
        Me.GroupBox4.Controls.Add(Me.txtZipFileName)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(6, 102)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(852, 88)
        Me.GroupBox4.TabIndex = 37
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Zip File Name:"
        '
        'radZipFilesIndividually
        '
        Me.radZipFilesIndividually.AutoSize = True
        Me.radZipFilesIndividually.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radZipFilesIndividually.Location = New System.Drawing.Point(11, 60)
        Me.radZipFilesIndividually.Name = "radZipFilesIndividually"
        Me.radZipFilesIndividually.Size = New System.Drawing.Size(254, 17)
        Me.radZipFilesIndividually.TabIndex = 34
        Me.radZipFilesIndividually.TabStop = True
        Me.radZipFilesIndividually.Text = "Zip files individually using the original files' names"
        Me.radZipFilesIndividually.UseVisualStyleBackColor = True
        '
        'radUseThisName
        '
        Me.radUseThisName.AutoSize = True
        Me.radUseThisName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radUseThisName.Location = New System.Drawing.Point(11, 26)
        Me.radUseThisName.Name = "radUseThisName"
        Me.radUseThisName.Size = New System.Drawing.Size(101, 17)
        Me.radUseThisName.TabIndex = 33
        Me.radUseThisName.TabStop = True
        Me.radUseThisName.Text = "Use This Name:"
        Me.radUseThisName.UseVisualStyleBackColor = True
        '
        'txtZipFileName
        '
        Me.txtZipFileName.Location = New System.Drawing.Point(113, 23)
        Me.txtZipFileName.Name = "txtZipFileName"
        Me.txtZipFileName.Size = New System.Drawing.Size(609, 20)
        Me.txtZipFileName.TabIndex = 31
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(727, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 13)
        Me.Label6.TabIndex = 28
        Me.Label6.Text = ".zip"
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.btnSelectZipFileLocation)
        Me.GroupBox18.Controls.Add(Me.txtZipFileLocation)
        Me.GroupBox18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox18.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(852, 88)
        Me.GroupBox18.TabIndex = 27
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Zip File Location:"
        '
        'btnSelectZipFileLocation
        '
        Me.btnSelectZipFileLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectZipFileLocation.Location = New System.Drawing.Point(725, 34)
        Me.btnSelectZipFileLocation.Name = "btnSelectZipFileLocation"
        Me.btnSelectZipFileLocation.Size = New System.Drawing.Size(108, 23)
        Me.btnSelectZipFileLocation.TabIndex = 21
        Me.btnSelectZipFileLocation.Text = "Select folder"
        Me.btnSelectZipFileLocation.UseVisualStyleBackColor = True
        '
        'txtZipFileLocation
        '
        Me.txtZipFileLocation.Location = New System.Drawing.Point(20, 36)
        Me.txtZipFileLocation.Name = "txtZipFileLocation"
        Me.txtZipFileLocation.Size = New System.Drawing.Size(699, 20)
        Me.txtZipFileLocation.TabIndex = 23
        '
        'TabPage21
        '
        Me.TabPage21.Controls.Add(Me.radReplace_Text__Multiple_Pairs)
        Me.TabPage21.Controls.Add(Me.radReplace_Text__1Pair)
        Me.TabPage21.Controls.Add(Me.GroupBox33)
        Me.TabPage21.Controls.Add(Me.GroupBox32)
        Me.TabPage21.Controls.Add(Me.GroupBox24)
        Me.TabPage21.Controls.Add(Me.GroupBox23)
        Me.TabPage21.Controls.Add(Me.grpReplace_Text__1Pair)
        Me.TabPage21.Controls.Add(Me.grpReplace_Text__Multiple_Pairs)
        Me.TabPage21.Location = New System.Drawing.Point(4, 22)
        Me.TabPage21.Name = "TabPage21"
        Me.TabPage21.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage21.Size = New System.Drawing.Size(867, 200)
        Me.TabPage21.TabIndex = 13
        Me.TabPage21.Text = "Replace Text"
        Me.TabPage21.UseVisualStyleBackColor = True
        '
        'radReplace_Text__Multiple_Pairs
        '
        Me.radReplace_Text__Multiple_Pairs.AutoSize = True
        Me.radReplace_Text__Multiple_Pairs.Location = New System.Drawing.Point(15, 84)
        Me.radReplace_Text__Multiple_Pairs.Name = "radReplace_Text__Multiple_Pairs"
        Me.radReplace_Text__Multiple_Pairs.Size = New System.Drawing.Size(218, 17)
        Me.radReplace_Text__Multiple_Pairs.TabIndex = 47
        Me.radReplace_Text__Multiple_Pairs.Text = "Use multiple pairs of find and replace text"
        Me.radReplace_Text__Multiple_Pairs.UseVisualStyleBackColor = True
        '
        'radReplace_Text__1Pair
        '
        Me.radReplace_Text__1Pair.AutoSize = True
        Me.radReplace_Text__1Pair.Checked = True
        Me.radReplace_Text__1Pair.Location = New System.Drawing.Point(15, 6)
        Me.radReplace_Text__1Pair.Name = "radReplace_Text__1Pair"
        Me.radReplace_Text__1Pair.Size = New System.Drawing.Size(184, 17)
        Me.radReplace_Text__1Pair.TabIndex = 48
        Me.radReplace_Text__1Pair.TabStop = True
        Me.radReplace_Text__1Pair.Text = "Use 1 pair of find and replace text"
        Me.radReplace_Text__1Pair.UseVisualStyleBackColor = True
        '
        'GroupBox33
        '
        Me.GroupBox33.Controls.Add(Me.txtReplace_Text__Note)
        Me.GroupBox33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox33.Location = New System.Drawing.Point(530, 123)
        Me.GroupBox33.Name = "GroupBox33"
        Me.GroupBox33.Size = New System.Drawing.Size(332, 72)
        Me.GroupBox33.TabIndex = 46
        Me.GroupBox33.TabStop = False
        Me.GroupBox33.Text = "Note:"
        '
        'txtReplace_Text__Note
        '
        Me.txtReplace_Text__Note.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtReplace_Text__Note.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReplace_Text__Note.Location = New System.Drawing.Point(6, 12)
        Me.txtReplace_Text__Note.Multiline = True
        Me.txtReplace_Text__Note.Name = "txtReplace_Text__Note"
        Me.txtReplace_Text__Note.ReadOnly = True
        Me.txtReplace_Text__Note.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReplace_Text__Note.Size = New System.Drawing.Size(320, 53)
        Me.txtReplace_Text__Note.TabIndex = 40
        Me.txtReplace_Text__Note.Text = resources.GetString("txtReplace_Text__Note.Text")
        '
        'GroupBox32
        '
        Me.GroupBox32.Controls.Add(Me.radReplace_Text__Preview)
        Me.GroupBox32.Controls.Add(Me.radReplace_Text__Replace)
        Me.GroupBox32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox32.Location = New System.Drawing.Point(721, 66)
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.Size = New System.Drawing.Size(141, 51)
        Me.GroupBox32.TabIndex = 43
        Me.GroupBox32.TabStop = False
        '
        'radReplace_Text__Preview
        '
        Me.radReplace_Text__Preview.AutoSize = True
        Me.radReplace_Text__Preview.Checked = True
        Me.radReplace_Text__Preview.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radReplace_Text__Preview.Location = New System.Drawing.Point(11, 10)
        Me.radReplace_Text__Preview.Name = "radReplace_Text__Preview"
        Me.radReplace_Text__Preview.Size = New System.Drawing.Size(63, 17)
        Me.radReplace_Text__Preview.TabIndex = 21
        Me.radReplace_Text__Preview.TabStop = True
        Me.radReplace_Text__Preview.Text = "Preview"
        Me.radReplace_Text__Preview.UseVisualStyleBackColor = True
        '
        'radReplace_Text__Replace
        '
        Me.radReplace_Text__Replace.AutoSize = True
        Me.radReplace_Text__Replace.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radReplace_Text__Replace.Location = New System.Drawing.Point(11, 30)
        Me.radReplace_Text__Replace.Name = "radReplace_Text__Replace"
        Me.radReplace_Text__Replace.Size = New System.Drawing.Size(65, 17)
        Me.radReplace_Text__Replace.TabIndex = 22
        Me.radReplace_Text__Replace.Text = "Replace"
        Me.radReplace_Text__Replace.UseVisualStyleBackColor = True
        '
        'GroupBox24
        '
        Me.GroupBox24.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox24.Controls.Add(Me.chkWholeWord)
        Me.GroupBox24.Controls.Add(Me.chkCaseSensitive)
        Me.GroupBox24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox24.Location = New System.Drawing.Point(721, 6)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(140, 58)
        Me.GroupBox24.TabIndex = 26
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "Text Option:"
        '
        'chkWholeWord
        '
        Me.chkWholeWord.AutoSize = True
        Me.chkWholeWord.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkWholeWord.Location = New System.Drawing.Point(6, 37)
        Me.chkWholeWord.Name = "chkWholeWord"
        Me.chkWholeWord.Size = New System.Drawing.Size(86, 17)
        Me.chkWholeWord.TabIndex = 0
        Me.chkWholeWord.Text = "Whole Word"
        Me.chkWholeWord.UseVisualStyleBackColor = True
        '
        'chkCaseSensitive
        '
        Me.chkCaseSensitive.AutoSize = True
        Me.chkCaseSensitive.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCaseSensitive.Location = New System.Drawing.Point(6, 18)
        Me.chkCaseSensitive.Name = "chkCaseSensitive"
        Me.chkCaseSensitive.Size = New System.Drawing.Size(96, 17)
        Me.chkCaseSensitive.TabIndex = 0
        Me.chkCaseSensitive.Text = "Case Sensitive" & Global.Microsoft.VisualBasic.ChrW(13)
        Me.chkCaseSensitive.UseVisualStyleBackColor = True
        '
        'GroupBox23
        '
        Me.GroupBox23.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox23.Controls.Add(Me.chkAttributesPaperSpace)
        Me.GroupBox23.Controls.Add(Me.chkTextModelSpace)
        Me.GroupBox23.Controls.Add(Me.chkAttributesModelSpace)
        Me.GroupBox23.Controls.Add(Me.chkTextPaperSpace)
        Me.GroupBox23.Controls.Add(Me.chkTextBlockDefinitions)
        Me.GroupBox23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox23.Location = New System.Drawing.Point(530, 6)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(185, 111)
        Me.GroupBox23.TabIndex = 25
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "Work on:"
        '
        'chkAttributesPaperSpace
        '
        Me.chkAttributesPaperSpace.AutoSize = True
        Me.chkAttributesPaperSpace.Checked = True
        Me.chkAttributesPaperSpace.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAttributesPaperSpace.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAttributesPaperSpace.Location = New System.Drawing.Point(6, 91)
        Me.chkAttributesPaperSpace.Name = "chkAttributesPaperSpace"
        Me.chkAttributesPaperSpace.Size = New System.Drawing.Size(146, 17)
        Me.chkAttributesPaperSpace.TabIndex = 4
        Me.chkAttributesPaperSpace.Text = "Attributes in Paper Space"
        Me.chkAttributesPaperSpace.UseVisualStyleBackColor = True
        '
        'chkTextModelSpace
        '
        Me.chkTextModelSpace.AutoSize = True
        Me.chkTextModelSpace.Checked = True
        Me.chkTextModelSpace.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTextModelSpace.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTextModelSpace.Location = New System.Drawing.Point(6, 19)
        Me.chkTextModelSpace.Name = "chkTextModelSpace"
        Me.chkTextModelSpace.Size = New System.Drawing.Size(156, 17)
        Me.chkTextModelSpace.TabIndex = 0
        Me.chkTextModelSpace.Text = "Text, Mtext in Model Space"
        Me.chkTextModelSpace.UseVisualStyleBackColor = True
        '
        'chkAttributesModelSpace
        '
        Me.chkAttributesModelSpace.AutoSize = True
        Me.chkAttributesModelSpace.Checked = True
        Me.chkAttributesModelSpace.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAttributesModelSpace.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAttributesModelSpace.Location = New System.Drawing.Point(6, 73)
        Me.chkAttributesModelSpace.Name = "chkAttributesModelSpace"
        Me.chkAttributesModelSpace.Size = New System.Drawing.Size(147, 17)
        Me.chkAttributesModelSpace.TabIndex = 3
        Me.chkAttributesModelSpace.Text = "Attributes in Model Space"
        Me.chkAttributesModelSpace.UseVisualStyleBackColor = True
        '
        'chkTextPaperSpace
        '
        Me.chkTextPaperSpace.AutoSize = True
        Me.chkTextPaperSpace.Checked = True
        Me.chkTextPaperSpace.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTextPaperSpace.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTextPaperSpace.Location = New System.Drawing.Point(6, 37)
        Me.chkTextPaperSpace.Name = "chkTextPaperSpace"
        Me.chkTextPaperSpace.Size = New System.Drawing.Size(155, 17)
        Me.chkTextPaperSpace.TabIndex = 1
        Me.chkTextPaperSpace.Text = "Text, Mtext in Paper Space"
        Me.chkTextPaperSpace.UseVisualStyleBackColor = True
        '
        'chkTextBlockDefinitions
        '
        Me.chkTextBlockDefinitions.AutoSize = True
        Me.chkTextBlockDefinitions.Checked = True
        Me.chkTextBlockDefinitions.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTextBlockDefinitions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTextBlockDefinitions.Location = New System.Drawing.Point(6, 55)
        Me.chkTextBlockDefinitions.Name = "chkTextBlockDefinitions"
        Me.chkTextBlockDefinitions.Size = New System.Drawing.Size(172, 17)
        Me.chkTextBlockDefinitions.TabIndex = 2
        Me.chkTextBlockDefinitions.Text = "Text, Mtext in Block Definitions"
        Me.chkTextBlockDefinitions.UseVisualStyleBackColor = True
        '
        'grpReplace_Text__1Pair
        '
        Me.grpReplace_Text__1Pair.Controls.Add(Me.txtReplaceText)
        Me.grpReplace_Text__1Pair.Controls.Add(Me.txtFindText)
        Me.grpReplace_Text__1Pair.Controls.Add(Me.Label52)
        Me.grpReplace_Text__1Pair.Controls.Add(Me.Label53)
        Me.grpReplace_Text__1Pair.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpReplace_Text__1Pair.Location = New System.Drawing.Point(6, 24)
        Me.grpReplace_Text__1Pair.Name = "grpReplace_Text__1Pair"
        Me.grpReplace_Text__1Pair.Size = New System.Drawing.Size(518, 58)
        Me.grpReplace_Text__1Pair.TabIndex = 24
        Me.grpReplace_Text__1Pair.TabStop = False
        Me.grpReplace_Text__1Pair.Text = "Enter Find and Replace Text here:"
        '
        'txtReplaceText
        '
        Me.txtReplaceText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReplaceText.Location = New System.Drawing.Point(262, 31)
        Me.txtReplaceText.Name = "txtReplaceText"
        Me.txtReplaceText.Size = New System.Drawing.Size(250, 20)
        Me.txtReplaceText.TabIndex = 1
        '
        'txtFindText
        '
        Me.txtFindText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFindText.Location = New System.Drawing.Point(6, 31)
        Me.txtFindText.Name = "txtFindText"
        Me.txtFindText.Size = New System.Drawing.Size(250, 20)
        Me.txtFindText.TabIndex = 0
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(6, 15)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(54, 13)
        Me.Label52.TabIndex = 20
        Me.Label52.Text = "Find Text:"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(262, 15)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(74, 13)
        Me.Label53.TabIndex = 20
        Me.Label53.Text = "Replace Text:"
        '
        'grpReplace_Text__Multiple_Pairs
        '
        Me.grpReplace_Text__Multiple_Pairs.Controls.Add(Me.btnReplace_Text__Select_Source_ExcelFile)
        Me.grpReplace_Text__Multiple_Pairs.Controls.Add(Me.Label54)
        Me.grpReplace_Text__Multiple_Pairs.Controls.Add(Me.txtReplace_Text__Select_Source_ExcelFile)
        Me.grpReplace_Text__Multiple_Pairs.Controls.Add(Me.Label55)
        Me.grpReplace_Text__Multiple_Pairs.Controls.Add(Me.Label56)
        Me.grpReplace_Text__Multiple_Pairs.Controls.Add(Me.Label57)
        Me.grpReplace_Text__Multiple_Pairs.Controls.Add(Me.txtReplace_Text__SheetNumber)
        Me.grpReplace_Text__Multiple_Pairs.Controls.Add(Me.txtReplace_Text__ReplaceTextColumn)
        Me.grpReplace_Text__Multiple_Pairs.Controls.Add(Me.txtReplace_Text__StartAtRow)
        Me.grpReplace_Text__Multiple_Pairs.Controls.Add(Me.txtReplace_Text__FindTextColumn)
        Me.grpReplace_Text__Multiple_Pairs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpReplace_Text__Multiple_Pairs.Location = New System.Drawing.Point(6, 105)
        Me.grpReplace_Text__Multiple_Pairs.Name = "grpReplace_Text__Multiple_Pairs"
        Me.grpReplace_Text__Multiple_Pairs.Size = New System.Drawing.Size(518, 90)
        Me.grpReplace_Text__Multiple_Pairs.TabIndex = 22
        Me.grpReplace_Text__Multiple_Pairs.TabStop = False
        Me.grpReplace_Text__Multiple_Pairs.Text = "Use Find and Replace Text from Excel file:"
        '
        'btnReplace_Text__Select_Source_ExcelFile
        '
        Me.btnReplace_Text__Select_Source_ExcelFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReplace_Text__Select_Source_ExcelFile.Location = New System.Drawing.Point(407, 17)
        Me.btnReplace_Text__Select_Source_ExcelFile.Name = "btnReplace_Text__Select_Source_ExcelFile"
        Me.btnReplace_Text__Select_Source_ExcelFile.Size = New System.Drawing.Size(108, 23)
        Me.btnReplace_Text__Select_Source_ExcelFile.TabIndex = 1
        Me.btnReplace_Text__Select_Source_ExcelFile.Text = "Select Excel File"
        Me.btnReplace_Text__Select_Source_ExcelFile.UseVisualStyleBackColor = True
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(343, 42)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(69, 13)
        Me.Label54.TabIndex = 20
        Me.Label54.Text = "Start at Row:"
        '
        'txtReplace_Text__Select_Source_ExcelFile
        '
        Me.txtReplace_Text__Select_Source_ExcelFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReplace_Text__Select_Source_ExcelFile.Location = New System.Drawing.Point(6, 19)
        Me.txtReplace_Text__Select_Source_ExcelFile.Name = "txtReplace_Text__Select_Source_ExcelFile"
        Me.txtReplace_Text__Select_Source_ExcelFile.Size = New System.Drawing.Size(398, 20)
        Me.txtReplace_Text__Select_Source_ExcelFile.TabIndex = 0
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(219, 42)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(110, 13)
        Me.Label55.TabIndex = 20
        Me.Label55.Text = "Replace with Column:"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(111, 42)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(94, 13)
        Me.Label56.TabIndex = 20
        Me.Label56.Text = "Find what Column:"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(20, 42)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(78, 13)
        Me.Label57.TabIndex = 20
        Me.Label57.Text = "Sheet Number:"
        '
        'txtReplace_Text__SheetNumber
        '
        Me.txtReplace_Text__SheetNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReplace_Text__SheetNumber.Location = New System.Drawing.Point(46, 60)
        Me.txtReplace_Text__SheetNumber.Name = "txtReplace_Text__SheetNumber"
        Me.txtReplace_Text__SheetNumber.Size = New System.Drawing.Size(27, 20)
        Me.txtReplace_Text__SheetNumber.TabIndex = 2
        Me.txtReplace_Text__SheetNumber.Text = "1"
        '
        'txtReplace_Text__ReplaceTextColumn
        '
        Me.txtReplace_Text__ReplaceTextColumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReplace_Text__ReplaceTextColumn.Location = New System.Drawing.Point(254, 60)
        Me.txtReplace_Text__ReplaceTextColumn.Name = "txtReplace_Text__ReplaceTextColumn"
        Me.txtReplace_Text__ReplaceTextColumn.Size = New System.Drawing.Size(27, 20)
        Me.txtReplace_Text__ReplaceTextColumn.TabIndex = 4
        '
        'txtReplace_Text__StartAtRow
        '
        Me.txtReplace_Text__StartAtRow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReplace_Text__StartAtRow.Location = New System.Drawing.Point(360, 60)
        Me.txtReplace_Text__StartAtRow.Name = "txtReplace_Text__StartAtRow"
        Me.txtReplace_Text__StartAtRow.Size = New System.Drawing.Size(27, 20)
        Me.txtReplace_Text__StartAtRow.TabIndex = 5
        Me.txtReplace_Text__StartAtRow.Text = "1"
        '
        'txtReplace_Text__FindTextColumn
        '
        Me.txtReplace_Text__FindTextColumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReplace_Text__FindTextColumn.Location = New System.Drawing.Point(143, 60)
        Me.txtReplace_Text__FindTextColumn.Name = "txtReplace_Text__FindTextColumn"
        Me.txtReplace_Text__FindTextColumn.Size = New System.Drawing.Size(27, 20)
        Me.txtReplace_Text__FindTextColumn.TabIndex = 3
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.GroupBox12)
        Me.TabPage6.Controls.Add(Me.Label12)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(867, 200)
        Me.TabPage6.TabIndex = 2
        Me.TabPage6.Text = "System Variables"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label13)
        Me.GroupBox12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox12.Location = New System.Drawing.Point(3, 131)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(855, 63)
        Me.GroupBox12.TabIndex = 40
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Notes:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(10, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(777, 13)
        Me.Label13.TabIndex = 33
        Me.Label13.Text = "Once the list is created, you can export it from the Results tab to Excel by sele" & _
            "cting the desired lines and pressing Ctrl + C or by pressing the ‘Export to Exce" & _
            "l’ button." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(7, 6)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(389, 13)
        Me.Label12.TabIndex = 33
        Me.Label12.Text = "List all AutoCAD System Variables and General Drawing Information"
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.chkPurgeAllAgain)
        Me.TabPage11.Controls.Add(Me.chkAuditAndFixErrors)
        Me.TabPage11.Controls.Add(Me.chkPurgeAll)
        Me.TabPage11.Controls.Add(Me.GroupBox1)
        Me.TabPage11.Controls.Add(Me.Label11)
        Me.TabPage11.Location = New System.Drawing.Point(4, 22)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage11.Size = New System.Drawing.Size(867, 200)
        Me.TabPage11.TabIndex = 3
        Me.TabPage11.Text = "Purge and Audit"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'chkPurgeAllAgain
        '
        Me.chkPurgeAllAgain.AutoSize = True
        Me.chkPurgeAllAgain.Location = New System.Drawing.Point(9, 84)
        Me.chkPurgeAllAgain.Name = "chkPurgeAllAgain"
        Me.chkPurgeAllAgain.Size = New System.Drawing.Size(98, 17)
        Me.chkPurgeAllAgain.TabIndex = 43
        Me.chkPurgeAllAgain.Text = "Purge All Again"
        Me.chkPurgeAllAgain.UseVisualStyleBackColor = True
        '
        'chkAuditAndFixErrors
        '
        Me.chkAuditAndFixErrors.AutoSize = True
        Me.chkAuditAndFixErrors.Location = New System.Drawing.Point(9, 61)
        Me.chkAuditAndFixErrors.Name = "chkAuditAndFixErrors"
        Me.chkAuditAndFixErrors.Size = New System.Drawing.Size(114, 17)
        Me.chkAuditAndFixErrors.TabIndex = 43
        Me.chkAuditAndFixErrors.Text = "Audit and Fix Erros"
        Me.chkAuditAndFixErrors.UseVisualStyleBackColor = True
        '
        'chkPurgeAll
        '
        Me.chkPurgeAll.AutoSize = True
        Me.chkPurgeAll.Location = New System.Drawing.Point(9, 38)
        Me.chkPurgeAll.Name = "chkPurgeAll"
        Me.chkPurgeAll.Size = New System.Drawing.Size(68, 17)
        Me.chkPurgeAll.TabIndex = 43
        Me.chkPurgeAll.Text = "Purge All"
        Me.chkPurgeAll.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(6, 131)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(855, 63)
        Me.GroupBox1.TabIndex = 42
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Notes:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(10, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(222, 26)
        Me.Label10.TabIndex = 33
        Me.Label10.Text = "Changes made to the files cannot be undone!" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Make sure your files" & _
            " are backed up."
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(7, 6)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(171, 13)
        Me.Label11.TabIndex = 41
        Me.Label11.Text = "Purge and/or Audit Drawings"
        '
        'TabPage13
        '
        Me.TabPage13.Controls.Add(Me.chkListBlockDefinitions_DetectEmptyBlockDefinition)
        Me.TabPage13.Controls.Add(Me.chkListBlockDefinitions_IncludeXref)
        Me.TabPage13.Controls.Add(Me.chkListBlockDefinitions_ListEntitiesPropertiesInsideBlocks)
        Me.TabPage13.Controls.Add(Me.GroupBox5)
        Me.TabPage13.Controls.Add(Me.Label20)
        Me.TabPage13.Location = New System.Drawing.Point(4, 22)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage13.Size = New System.Drawing.Size(867, 200)
        Me.TabPage13.TabIndex = 5
        Me.TabPage13.Text = "List Block Definitions"
        Me.TabPage13.UseVisualStyleBackColor = True
        '
        'chkListBlockDefinitions_DetectEmptyBlockDefinition
        '
        Me.chkListBlockDefinitions_DetectEmptyBlockDefinition.AutoSize = True
        Me.chkListBlockDefinitions_DetectEmptyBlockDefinition.Location = New System.Drawing.Point(9, 84)
        Me.chkListBlockDefinitions_DetectEmptyBlockDefinition.Name = "chkListBlockDefinitions_DetectEmptyBlockDefinition"
        Me.chkListBlockDefinitions_DetectEmptyBlockDefinition.Size = New System.Drawing.Size(263, 17)
        Me.chkListBlockDefinitions_DetectEmptyBlockDefinition.TabIndex = 46
        Me.chkListBlockDefinitions_DetectEmptyBlockDefinition.Text = "Detect empty block definition and prompt to delete"
        Me.chkListBlockDefinitions_DetectEmptyBlockDefinition.UseVisualStyleBackColor = True
        '
        'chkListBlockDefinitions_IncludeXref
        '
        Me.chkListBlockDefinitions_IncludeXref.AutoSize = True
        Me.chkListBlockDefinitions_IncludeXref.Location = New System.Drawing.Point(9, 61)
        Me.chkListBlockDefinitions_IncludeXref.Name = "chkListBlockDefinitions_IncludeXref"
        Me.chkListBlockDefinitions_IncludeXref.Size = New System.Drawing.Size(81, 17)
        Me.chkListBlockDefinitions_IncludeXref.TabIndex = 46
        Me.chkListBlockDefinitions_IncludeXref.Text = "Include xref"
        Me.chkListBlockDefinitions_IncludeXref.UseVisualStyleBackColor = True
        '
        'chkListBlockDefinitions_ListEntitiesPropertiesInsideBlocks
        '
        Me.chkListBlockDefinitions_ListEntitiesPropertiesInsideBlocks.AutoSize = True
        Me.chkListBlockDefinitions_ListEntitiesPropertiesInsideBlocks.Location = New System.Drawing.Point(9, 38)
        Me.chkListBlockDefinitions_ListEntitiesPropertiesInsideBlocks.Name = "chkListBlockDefinitions_ListEntitiesPropertiesInsideBlocks"
        Me.chkListBlockDefinitions_ListEntitiesPropertiesInsideBlocks.Size = New System.Drawing.Size(293, 17)
        Me.chkListBlockDefinitions_ListEntitiesPropertiesInsideBlocks.TabIndex = 46
        Me.chkListBlockDefinitions_ListEntitiesPropertiesInsideBlocks.Text = "List entities' properties inside blocks, show nested blocks"
        Me.chkListBlockDefinitions_ListEntitiesPropertiesInsideBlocks.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(6, 131)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(855, 63)
        Me.GroupBox5.TabIndex = 45
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Notes:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(10, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(777, 13)
        Me.Label19.TabIndex = 33
        Me.Label19.Text = "Once the list is created, you can export it from the Results tab to Excel by sele" & _
            "cting the desired lines and pressing Ctrl + C or by pressing the ‘Export to Exce" & _
            "l’ button."
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(7, 6)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(187, 13)
        Me.Label20.TabIndex = 44
        Me.Label20.Text = "List block definitions' properties"
        '
        'TabPage14
        '
        Me.TabPage14.Controls.Add(Me.Label25)
        Me.TabPage14.Controls.Add(Me.Label26)
        Me.TabPage14.Controls.Add(Me.Label27)
        Me.TabPage14.Controls.Add(Me.txtRenameBlockDefinitions_NewNameColumn)
        Me.TabPage14.Controls.Add(Me.txtRenameBlockDefinitions_OldNameColumn)
        Me.TabPage14.Controls.Add(Me.txtRenameBlockDefinitions_Sheet)
        Me.TabPage14.Controls.Add(Me.GroupBox20)
        Me.TabPage14.Controls.Add(Me.GroupBox6)
        Me.TabPage14.Controls.Add(Me.Label23)
        Me.TabPage14.Location = New System.Drawing.Point(4, 22)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage14.Size = New System.Drawing.Size(867, 200)
        Me.TabPage14.TabIndex = 6
        Me.TabPage14.Text = "Rename Block Definitions"
        Me.TabPage14.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(474, 91)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(101, 13)
        Me.Label25.TabIndex = 52
        Me.Label25.Text = "New Name Column:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(360, 91)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(95, 13)
        Me.Label26.TabIndex = 53
        Me.Label26.Text = "Old Name Column:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(257, 91)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(78, 13)
        Me.Label27.TabIndex = 54
        Me.Label27.Text = "Sheet Number:"
        '
        'txtRenameBlockDefinitions_NewNameColumn
        '
        Me.txtRenameBlockDefinitions_NewNameColumn.Location = New System.Drawing.Point(508, 109)
        Me.txtRenameBlockDefinitions_NewNameColumn.Name = "txtRenameBlockDefinitions_NewNameColumn"
        Me.txtRenameBlockDefinitions_NewNameColumn.Size = New System.Drawing.Size(27, 20)
        Me.txtRenameBlockDefinitions_NewNameColumn.TabIndex = 49
        Me.txtRenameBlockDefinitions_NewNameColumn.Text = "E"
        '
        'txtRenameBlockDefinitions_OldNameColumn
        '
        Me.txtRenameBlockDefinitions_OldNameColumn.Location = New System.Drawing.Point(392, 109)
        Me.txtRenameBlockDefinitions_OldNameColumn.Name = "txtRenameBlockDefinitions_OldNameColumn"
        Me.txtRenameBlockDefinitions_OldNameColumn.Size = New System.Drawing.Size(27, 20)
        Me.txtRenameBlockDefinitions_OldNameColumn.TabIndex = 50
        Me.txtRenameBlockDefinitions_OldNameColumn.Text = "D"
        '
        'txtRenameBlockDefinitions_Sheet
        '
        Me.txtRenameBlockDefinitions_Sheet.Location = New System.Drawing.Point(281, 109)
        Me.txtRenameBlockDefinitions_Sheet.Name = "txtRenameBlockDefinitions_Sheet"
        Me.txtRenameBlockDefinitions_Sheet.Size = New System.Drawing.Size(27, 20)
        Me.txtRenameBlockDefinitions_Sheet.TabIndex = 51
        Me.txtRenameBlockDefinitions_Sheet.Text = "1"
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.btnRenameBlockDefinitions_SelectXls)
        Me.GroupBox20.Controls.Add(Me.txtRenameBlockDefinitions_ExcelFile)
        Me.GroupBox20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox20.Location = New System.Drawing.Point(6, 25)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(855, 60)
        Me.GroupBox20.TabIndex = 48
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Excel File with new block definition names:"
        '
        'btnRenameBlockDefinitions_SelectXls
        '
        Me.btnRenameBlockDefinitions_SelectXls.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRenameBlockDefinitions_SelectXls.Location = New System.Drawing.Point(733, 22)
        Me.btnRenameBlockDefinitions_SelectXls.Name = "btnRenameBlockDefinitions_SelectXls"
        Me.btnRenameBlockDefinitions_SelectXls.Size = New System.Drawing.Size(108, 23)
        Me.btnRenameBlockDefinitions_SelectXls.TabIndex = 21
        Me.btnRenameBlockDefinitions_SelectXls.Text = "Select Excel File"
        Me.btnRenameBlockDefinitions_SelectXls.UseVisualStyleBackColor = True
        '
        'txtRenameBlockDefinitions_ExcelFile
        '
        Me.txtRenameBlockDefinitions_ExcelFile.Location = New System.Drawing.Point(6, 25)
        Me.txtRenameBlockDefinitions_ExcelFile.Name = "txtRenameBlockDefinitions_ExcelFile"
        Me.txtRenameBlockDefinitions_ExcelFile.Size = New System.Drawing.Size(723, 20)
        Me.txtRenameBlockDefinitions_ExcelFile.TabIndex = 23
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label24)
        Me.GroupBox6.Controls.Add(Me.Label21)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(6, 131)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(855, 63)
        Me.GroupBox6.TabIndex = 47
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Notes:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(10, 39)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(208, 13)
        Me.Label24.TabIndex = 34
        Me.Label24.Text = "This tool works on the active drawing only."
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Red
        Me.Label21.Location = New System.Drawing.Point(10, 20)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(394, 13)
        Me.Label21.TabIndex = 33
        Me.Label21.Text = "Changes made to the files cannot be undone! Make sure your files are backed up."
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(7, 6)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(153, 13)
        Me.Label23.TabIndex = 46
        Me.Label23.Text = "Rename Block Definitions"
        '
        'TabPage15
        '
        Me.TabPage15.Controls.Add(Me.chkListBlockReferences_DetectEmptyBlockReferences)
        Me.TabPage15.Controls.Add(Me.chkListBlockReferences_ListAttributes)
        Me.TabPage15.Controls.Add(Me.GroupBox7)
        Me.TabPage15.Controls.Add(Me.Label29)
        Me.TabPage15.Location = New System.Drawing.Point(4, 22)
        Me.TabPage15.Name = "TabPage15"
        Me.TabPage15.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage15.Size = New System.Drawing.Size(867, 200)
        Me.TabPage15.TabIndex = 7
        Me.TabPage15.Text = "List Block References"
        Me.TabPage15.UseVisualStyleBackColor = True
        '
        'chkListBlockReferences_DetectEmptyBlockReferences
        '
        Me.chkListBlockReferences_DetectEmptyBlockReferences.AutoSize = True
        Me.chkListBlockReferences_DetectEmptyBlockReferences.Location = New System.Drawing.Point(9, 61)
        Me.chkListBlockReferences_DetectEmptyBlockReferences.Name = "chkListBlockReferences_DetectEmptyBlockReferences"
        Me.chkListBlockReferences_DetectEmptyBlockReferences.Size = New System.Drawing.Size(266, 17)
        Me.chkListBlockReferences_DetectEmptyBlockReferences.TabIndex = 50
        Me.chkListBlockReferences_DetectEmptyBlockReferences.Text = "Detect empty block reference and prompt to delete"
        Me.chkListBlockReferences_DetectEmptyBlockReferences.UseVisualStyleBackColor = True
        '
        'chkListBlockReferences_ListAttributes
        '
        Me.chkListBlockReferences_ListAttributes.AutoSize = True
        Me.chkListBlockReferences_ListAttributes.Location = New System.Drawing.Point(9, 38)
        Me.chkListBlockReferences_ListAttributes.Name = "chkListBlockReferences_ListAttributes"
        Me.chkListBlockReferences_ListAttributes.Size = New System.Drawing.Size(88, 17)
        Me.chkListBlockReferences_ListAttributes.TabIndex = 51
        Me.chkListBlockReferences_ListAttributes.Text = "List attributes"
        Me.chkListBlockReferences_ListAttributes.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label28)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(6, 131)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(855, 63)
        Me.GroupBox7.TabIndex = 48
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Notes:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(10, 20)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(777, 13)
        Me.Label28.TabIndex = 33
        Me.Label28.Text = "Once the list is created, you can export it from the Results tab to Excel by sele" & _
            "cting the desired lines and pressing Ctrl + C or by pressing the ‘Export to Exce" & _
            "l’ button."
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(7, 6)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(189, 13)
        Me.Label29.TabIndex = 47
        Me.Label29.Text = "List block references' properties"
        '
        'TabPage16
        '
        Me.TabPage16.Controls.Add(Me.radReplaceBlocks_PreserveExistingAttValues)
        Me.TabPage16.Controls.Add(Me.radReplaceBlocks_EmptyAttributesValues)
        Me.TabPage16.Controls.Add(Me.chkReplaceBlocks_PreserveDynamicPropValues)
        Me.TabPage16.Controls.Add(Me.chkReplaceBlocks_DeleteMatchedDefinitions)
        Me.TabPage16.Controls.Add(Me.chkReplaceBlocks_DeleteMatchedReferences)
        Me.TabPage16.Controls.Add(Me.txtReplaceBlocks_Suffix)
        Me.TabPage16.Controls.Add(Me.Label33)
        Me.TabPage16.Controls.Add(Me.GroupBox15)
        Me.TabPage16.Controls.Add(Me.GroupBox14)
        Me.TabPage16.Controls.Add(Me.GroupBox8)
        Me.TabPage16.Controls.Add(Me.GroupBox13)
        Me.TabPage16.Controls.Add(Me.Label32)
        Me.TabPage16.Location = New System.Drawing.Point(4, 22)
        Me.TabPage16.Name = "TabPage16"
        Me.TabPage16.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage16.Size = New System.Drawing.Size(867, 200)
        Me.TabPage16.TabIndex = 8
        Me.TabPage16.Text = "Replace Blocks"
        Me.TabPage16.UseVisualStyleBackColor = True
        '
        'radReplaceBlocks_PreserveExistingAttValues
        '
        Me.radReplaceBlocks_PreserveExistingAttValues.AutoSize = True
        Me.radReplaceBlocks_PreserveExistingAttValues.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radReplaceBlocks_PreserveExistingAttValues.Location = New System.Drawing.Point(25, 95)
        Me.radReplaceBlocks_PreserveExistingAttValues.Name = "radReplaceBlocks_PreserveExistingAttValues"
        Me.radReplaceBlocks_PreserveExistingAttValues.Size = New System.Drawing.Size(187, 17)
        Me.radReplaceBlocks_PreserveExistingAttValues.TabIndex = 54
        Me.radReplaceBlocks_PreserveExistingAttValues.Text = "Preserve existing attributes' values"
        Me.radReplaceBlocks_PreserveExistingAttValues.UseVisualStyleBackColor = True
        '
        'radReplaceBlocks_EmptyAttributesValues
        '
        Me.radReplaceBlocks_EmptyAttributesValues.AutoSize = True
        Me.radReplaceBlocks_EmptyAttributesValues.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radReplaceBlocks_EmptyAttributesValues.Location = New System.Drawing.Point(25, 115)
        Me.radReplaceBlocks_EmptyAttributesValues.Name = "radReplaceBlocks_EmptyAttributesValues"
        Me.radReplaceBlocks_EmptyAttributesValues.Size = New System.Drawing.Size(149, 17)
        Me.radReplaceBlocks_EmptyAttributesValues.TabIndex = 55
        Me.radReplaceBlocks_EmptyAttributesValues.Text = "Empty all attributes' values"
        Me.radReplaceBlocks_EmptyAttributesValues.UseVisualStyleBackColor = True
        '
        'chkReplaceBlocks_PreserveDynamicPropValues
        '
        Me.chkReplaceBlocks_PreserveDynamicPropValues.AutoSize = True
        Me.chkReplaceBlocks_PreserveDynamicPropValues.Location = New System.Drawing.Point(24, 78)
        Me.chkReplaceBlocks_PreserveDynamicPropValues.Name = "chkReplaceBlocks_PreserveDynamicPropValues"
        Me.chkReplaceBlocks_PreserveDynamicPropValues.Size = New System.Drawing.Size(321, 17)
        Me.chkReplaceBlocks_PreserveDynamicPropValues.TabIndex = 53
        Me.chkReplaceBlocks_PreserveDynamicPropValues.Text = "Preserve existing values for matching dynamic block properties"
        Me.chkReplaceBlocks_PreserveDynamicPropValues.UseVisualStyleBackColor = True
        '
        'chkReplaceBlocks_DeleteMatchedDefinitions
        '
        Me.chkReplaceBlocks_DeleteMatchedDefinitions.AutoSize = True
        Me.chkReplaceBlocks_DeleteMatchedDefinitions.Location = New System.Drawing.Point(467, 115)
        Me.chkReplaceBlocks_DeleteMatchedDefinitions.Name = "chkReplaceBlocks_DeleteMatchedDefinitions"
        Me.chkReplaceBlocks_DeleteMatchedDefinitions.Size = New System.Drawing.Size(224, 17)
        Me.chkReplaceBlocks_DeleteMatchedDefinitions.TabIndex = 53
        Me.chkReplaceBlocks_DeleteMatchedDefinitions.Text = "Delete existing, matched, block definitions"
        Me.chkReplaceBlocks_DeleteMatchedDefinitions.UseVisualStyleBackColor = True
        '
        'chkReplaceBlocks_DeleteMatchedReferences
        '
        Me.chkReplaceBlocks_DeleteMatchedReferences.AutoSize = True
        Me.chkReplaceBlocks_DeleteMatchedReferences.Location = New System.Drawing.Point(467, 95)
        Me.chkReplaceBlocks_DeleteMatchedReferences.Name = "chkReplaceBlocks_DeleteMatchedReferences"
        Me.chkReplaceBlocks_DeleteMatchedReferences.Size = New System.Drawing.Size(227, 17)
        Me.chkReplaceBlocks_DeleteMatchedReferences.TabIndex = 53
        Me.chkReplaceBlocks_DeleteMatchedReferences.Text = "Delete existing, matched, block references"
        Me.chkReplaceBlocks_DeleteMatchedReferences.UseVisualStyleBackColor = True
        '
        'txtReplaceBlocks_Suffix
        '
        Me.txtReplaceBlocks_Suffix.Location = New System.Drawing.Point(752, 75)
        Me.txtReplaceBlocks_Suffix.Name = "txtReplaceBlocks_Suffix"
        Me.txtReplaceBlocks_Suffix.Size = New System.Drawing.Size(103, 20)
        Me.txtReplaceBlocks_Suffix.TabIndex = 23
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(464, 78)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(282, 13)
        Me.Label33.TabIndex = 34
        Me.Label33.Text = "All existing block definitions will be renamed with this suffix:"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.chkReplaceBlocks_ModelSpace)
        Me.GroupBox15.Controls.Add(Me.chkReplaceBlocks_AllPaperSpaces)
        Me.GroupBox15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox15.Location = New System.Drawing.Point(6, 142)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(298, 52)
        Me.GroupBox15.TabIndex = 52
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Replace block references from:"
        '
        'chkReplaceBlocks_ModelSpace
        '
        Me.chkReplaceBlocks_ModelSpace.AutoSize = True
        Me.chkReplaceBlocks_ModelSpace.Location = New System.Drawing.Point(19, 24)
        Me.chkReplaceBlocks_ModelSpace.Name = "chkReplaceBlocks_ModelSpace"
        Me.chkReplaceBlocks_ModelSpace.Size = New System.Drawing.Size(89, 17)
        Me.chkReplaceBlocks_ModelSpace.TabIndex = 53
        Me.chkReplaceBlocks_ModelSpace.Text = "Model Space"
        Me.chkReplaceBlocks_ModelSpace.UseVisualStyleBackColor = True
        '
        'chkReplaceBlocks_AllPaperSpaces
        '
        Me.chkReplaceBlocks_AllPaperSpaces.AutoSize = True
        Me.chkReplaceBlocks_AllPaperSpaces.Location = New System.Drawing.Point(170, 24)
        Me.chkReplaceBlocks_AllPaperSpaces.Name = "chkReplaceBlocks_AllPaperSpaces"
        Me.chkReplaceBlocks_AllPaperSpaces.Size = New System.Drawing.Size(107, 17)
        Me.chkReplaceBlocks_AllPaperSpaces.TabIndex = 53
        Me.chkReplaceBlocks_AllPaperSpaces.Text = "All Paper Spaces"
        Me.chkReplaceBlocks_AllPaperSpaces.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.txtReplaceBlocks_TargetDrawing)
        Me.GroupBox14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox14.Location = New System.Drawing.Point(442, 24)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(419, 45)
        Me.GroupBox14.TabIndex = 52
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Target: Active Drawing"
        '
        'txtReplaceBlocks_TargetDrawing
        '
        Me.txtReplaceBlocks_TargetDrawing.Location = New System.Drawing.Point(6, 17)
        Me.txtReplaceBlocks_TargetDrawing.Name = "txtReplaceBlocks_TargetDrawing"
        Me.txtReplaceBlocks_TargetDrawing.Size = New System.Drawing.Size(407, 20)
        Me.txtReplaceBlocks_TargetDrawing.TabIndex = 23
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.btnReplaceBlocks_SourceDrawing)
        Me.GroupBox8.Controls.Add(Me.txtReplaceBlocks_SourceDrawing)
        Me.GroupBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.Location = New System.Drawing.Point(6, 24)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(430, 45)
        Me.GroupBox8.TabIndex = 51
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Source drawing:"
        '
        'btnReplaceBlocks_SourceDrawing
        '
        Me.btnReplaceBlocks_SourceDrawing.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReplaceBlocks_SourceDrawing.Location = New System.Drawing.Point(354, 15)
        Me.btnReplaceBlocks_SourceDrawing.Name = "btnReplaceBlocks_SourceDrawing"
        Me.btnReplaceBlocks_SourceDrawing.Size = New System.Drawing.Size(70, 23)
        Me.btnReplaceBlocks_SourceDrawing.TabIndex = 21
        Me.btnReplaceBlocks_SourceDrawing.Text = "Select File"
        Me.btnReplaceBlocks_SourceDrawing.UseVisualStyleBackColor = True
        '
        'txtReplaceBlocks_SourceDrawing
        '
        Me.txtReplaceBlocks_SourceDrawing.Location = New System.Drawing.Point(6, 17)
        Me.txtReplaceBlocks_SourceDrawing.Name = "txtReplaceBlocks_SourceDrawing"
        Me.txtReplaceBlocks_SourceDrawing.Size = New System.Drawing.Size(342, 20)
        Me.txtReplaceBlocks_SourceDrawing.TabIndex = 23
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label30)
        Me.GroupBox13.Controls.Add(Me.Label31)
        Me.GroupBox13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox13.Location = New System.Drawing.Point(462, 142)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(399, 52)
        Me.GroupBox13.TabIndex = 50
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Notes:"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(6, 34)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(208, 13)
        Me.Label30.TabIndex = 34
        Me.Label30.Text = "This tool works on the active drawing only."
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Red
        Me.Label31.Location = New System.Drawing.Point(6, 16)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(394, 13)
        Me.Label31.TabIndex = 33
        Me.Label31.Text = "Changes made to the files cannot be undone! Make sure your files are backed up."
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(7, 6)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(372, 13)
        Me.Label32.TabIndex = 49
        Me.Label32.Text = "Replace Blocks in Current Drawing with Definitions from Another"
        '
        'TabPage12
        '
        Me.TabPage12.Controls.Add(Me.GroupBox3)
        Me.TabPage12.Controls.Add(Me.Label15)
        Me.TabPage12.Location = New System.Drawing.Point(4, 22)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage12.Size = New System.Drawing.Size(867, 200)
        Me.TabPage12.TabIndex = 4
        Me.TabPage12.Text = "Arrange Blocks"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(6, 131)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(855, 63)
        Me.GroupBox3.TabIndex = 42
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Notes:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(10, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(302, 13)
        Me.Label14.TabIndex = 33
        Me.Label14.Text = "This tool works on the active space of the active drawing only."
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(7, 6)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(493, 13)
        Me.Label15.TabIndex = 41
        Me.Label15.Text = "Arrange Block References by Moving them in Alphabetical Order in a Vertical Column" & _
            "."
        '
        'TabPage17
        '
        Me.TabPage17.Controls.Add(Me.GroupBox17)
        Me.TabPage17.Controls.Add(Me.GroupBox19)
        Me.TabPage17.Controls.Add(Me.GroupBox16)
        Me.TabPage17.Controls.Add(Me.Label37)
        Me.TabPage17.Location = New System.Drawing.Point(4, 22)
        Me.TabPage17.Name = "TabPage17"
        Me.TabPage17.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage17.Size = New System.Drawing.Size(867, 200)
        Me.TabPage17.TabIndex = 9
        Me.TabPage17.Text = "Insert All Blocks"
        Me.TabPage17.UseVisualStyleBackColor = True
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.Label38)
        Me.GroupBox17.Controls.Add(Me.Label39)
        Me.GroupBox17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox17.Location = New System.Drawing.Point(6, 147)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(855, 47)
        Me.GroupBox17.TabIndex = 57
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Notes:"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(6, 31)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(208, 13)
        Me.Label38.TabIndex = 34
        Me.Label38.Text = "This tool works on the active drawing only."
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Red
        Me.Label39.Location = New System.Drawing.Point(6, 14)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(394, 13)
        Me.Label39.TabIndex = 33
        Me.Label39.Text = "Changes made to the files cannot be undone! Make sure your files are backed up."
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.Label48)
        Me.GroupBox19.Controls.Add(Me.txtInsertAllBlocks_Height_BlockState)
        Me.GroupBox19.Controls.Add(Me.txtInsertAllBlocks_OffsetBetweenDynamicBlocksStates)
        Me.GroupBox19.Controls.Add(Me.chkInsertAllBlocks_InsertDynStatesNames)
        Me.GroupBox19.Controls.Add(Me.Label40)
        Me.GroupBox19.Controls.Add(Me.chkInsertAllBlocks_InsertDynamicBlocksInAllTheirStates)
        Me.GroupBox19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox19.Location = New System.Drawing.Point(453, 22)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(408, 119)
        Me.GroupBox19.TabIndex = 58
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Dynamic blocks options"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(16, 90)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(207, 13)
        Me.Label48.TabIndex = 61
        Me.Label48.Text = "Dynamic blocks' states text size:................"
        '
        'txtInsertAllBlocks_Height_BlockState
        '
        Me.txtInsertAllBlocks_Height_BlockState.Location = New System.Drawing.Point(224, 87)
        Me.txtInsertAllBlocks_Height_BlockState.Name = "txtInsertAllBlocks_Height_BlockState"
        Me.txtInsertAllBlocks_Height_BlockState.Size = New System.Drawing.Size(80, 20)
        Me.txtInsertAllBlocks_Height_BlockState.TabIndex = 57
        '
        'txtInsertAllBlocks_OffsetBetweenDynamicBlocksStates
        '
        Me.txtInsertAllBlocks_OffsetBetweenDynamicBlocksStates.Location = New System.Drawing.Point(224, 65)
        Me.txtInsertAllBlocks_OffsetBetweenDynamicBlocksStates.Name = "txtInsertAllBlocks_OffsetBetweenDynamicBlocksStates"
        Me.txtInsertAllBlocks_OffsetBetweenDynamicBlocksStates.Size = New System.Drawing.Size(80, 20)
        Me.txtInsertAllBlocks_OffsetBetweenDynamicBlocksStates.TabIndex = 56
        '
        'chkInsertAllBlocks_InsertDynStatesNames
        '
        Me.chkInsertAllBlocks_InsertDynStatesNames.AutoSize = True
        Me.chkInsertAllBlocks_InsertDynStatesNames.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkInsertAllBlocks_InsertDynStatesNames.Location = New System.Drawing.Point(16, 35)
        Me.chkInsertAllBlocks_InsertDynStatesNames.Name = "chkInsertAllBlocks_InsertDynStatesNames"
        Me.chkInsertAllBlocks_InsertDynStatesNames.Size = New System.Drawing.Size(277, 17)
        Me.chkInsertAllBlocks_InsertDynStatesNames.TabIndex = 55
        Me.chkInsertAllBlocks_InsertDynStatesNames.Text = "Insert text with dynamic blocks' states names (values)"
        Me.chkInsertAllBlocks_InsertDynStatesNames.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(16, 68)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(206, 13)
        Me.Label40.TabIndex = 55
        Me.Label40.Text = "Offset between dynamic blocks' states:....."
        '
        'chkInsertAllBlocks_InsertDynamicBlocksInAllTheirStates
        '
        Me.chkInsertAllBlocks_InsertDynamicBlocksInAllTheirStates.AutoSize = True
        Me.chkInsertAllBlocks_InsertDynamicBlocksInAllTheirStates.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkInsertAllBlocks_InsertDynamicBlocksInAllTheirStates.Location = New System.Drawing.Point(16, 15)
        Me.chkInsertAllBlocks_InsertDynamicBlocksInAllTheirStates.Name = "chkInsertAllBlocks_InsertDynamicBlocksInAllTheirStates"
        Me.chkInsertAllBlocks_InsertDynamicBlocksInAllTheirStates.Size = New System.Drawing.Size(212, 17)
        Me.chkInsertAllBlocks_InsertDynamicBlocksInAllTheirStates.TabIndex = 54
        Me.chkInsertAllBlocks_InsertDynamicBlocksInAllTheirStates.Text = "Insert Dynamic Blocks in All their States"
        Me.chkInsertAllBlocks_InsertDynamicBlocksInAllTheirStates.UseVisualStyleBackColor = True
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.Label49)
        Me.GroupBox16.Controls.Add(Me.txtInsertAllBlocks_Height_BlockName)
        Me.GroupBox16.Controls.Add(Me.txtInsertAllBlocks_OffsetBetweenBlocksAndBlocksNames)
        Me.GroupBox16.Controls.Add(Me.txtInsertAllBlocks_OffsetBetweenBlocks)
        Me.GroupBox16.Controls.Add(Me.Label35)
        Me.GroupBox16.Controls.Add(Me.chkInsertAllBlocks_SkipStarBlocks)
        Me.GroupBox16.Controls.Add(Me.Label34)
        Me.GroupBox16.Controls.Add(Me.chkInsertAllBlocks_InsertTextWithBlockNames)
        Me.GroupBox16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox16.Location = New System.Drawing.Point(6, 22)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(408, 119)
        Me.GroupBox16.TabIndex = 57
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "General options"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(17, 99)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(203, 13)
        Me.Label49.TabIndex = 61
        Me.Label49.Text = "Blocks' names text size:............................"
        '
        'txtInsertAllBlocks_Height_BlockName
        '
        Me.txtInsertAllBlocks_Height_BlockName.Location = New System.Drawing.Point(224, 96)
        Me.txtInsertAllBlocks_Height_BlockName.Name = "txtInsertAllBlocks_Height_BlockName"
        Me.txtInsertAllBlocks_Height_BlockName.Size = New System.Drawing.Size(80, 20)
        Me.txtInsertAllBlocks_Height_BlockName.TabIndex = 58
        '
        'txtInsertAllBlocks_OffsetBetweenBlocksAndBlocksNames
        '
        Me.txtInsertAllBlocks_OffsetBetweenBlocksAndBlocksNames.Location = New System.Drawing.Point(224, 74)
        Me.txtInsertAllBlocks_OffsetBetweenBlocksAndBlocksNames.Name = "txtInsertAllBlocks_OffsetBetweenBlocksAndBlocksNames"
        Me.txtInsertAllBlocks_OffsetBetweenBlocksAndBlocksNames.Size = New System.Drawing.Size(80, 20)
        Me.txtInsertAllBlocks_OffsetBetweenBlocksAndBlocksNames.TabIndex = 57
        '
        'txtInsertAllBlocks_OffsetBetweenBlocks
        '
        Me.txtInsertAllBlocks_OffsetBetweenBlocks.Location = New System.Drawing.Point(224, 52)
        Me.txtInsertAllBlocks_OffsetBetweenBlocks.Name = "txtInsertAllBlocks_OffsetBetweenBlocks"
        Me.txtInsertAllBlocks_OffsetBetweenBlocks.Size = New System.Drawing.Size(80, 20)
        Me.txtInsertAllBlocks_OffsetBetweenBlocks.TabIndex = 56
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(16, 77)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(207, 13)
        Me.Label35.TabIndex = 55
        Me.Label35.Text = "Offset between blocks and blocks' names:"
        '
        'chkInsertAllBlocks_SkipStarBlocks
        '
        Me.chkInsertAllBlocks_SkipStarBlocks.AutoSize = True
        Me.chkInsertAllBlocks_SkipStarBlocks.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkInsertAllBlocks_SkipStarBlocks.Location = New System.Drawing.Point(16, 15)
        Me.chkInsertAllBlocks_SkipStarBlocks.Name = "chkInsertAllBlocks_SkipStarBlocks"
        Me.chkInsertAllBlocks_SkipStarBlocks.Size = New System.Drawing.Size(268, 17)
        Me.chkInsertAllBlocks_SkipStarBlocks.TabIndex = 54
        Me.chkInsertAllBlocks_SkipStarBlocks.Text = "Skip anonymous blocks (asterisk (*)  named blocks)"
        Me.chkInsertAllBlocks_SkipStarBlocks.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(16, 55)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(206, 13)
        Me.Label34.TabIndex = 55
        Me.Label34.Text = "Offset between blocks:.............................."
        '
        'chkInsertAllBlocks_InsertTextWithBlockNames
        '
        Me.chkInsertAllBlocks_InsertTextWithBlockNames.AutoSize = True
        Me.chkInsertAllBlocks_InsertTextWithBlockNames.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkInsertAllBlocks_InsertTextWithBlockNames.Location = New System.Drawing.Point(16, 35)
        Me.chkInsertAllBlocks_InsertTextWithBlockNames.Name = "chkInsertAllBlocks_InsertTextWithBlockNames"
        Me.chkInsertAllBlocks_InsertTextWithBlockNames.Size = New System.Drawing.Size(164, 17)
        Me.chkInsertAllBlocks_InsertTextWithBlockNames.TabIndex = 55
        Me.chkInsertAllBlocks_InsertTextWithBlockNames.Text = "Insert text with blocks' names"
        Me.chkInsertAllBlocks_InsertTextWithBlockNames.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(7, 6)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(585, 13)
        Me.Label37.TabIndex = 56
        Me.Label37.Text = "Insert All Blocks in a Vertical Column (Optionally Insert Dynamic Blocks in All t" & _
            "heir States Horizontally)"
        '
        'TabPage18
        '
        Me.TabPage18.Controls.Add(Me.txtListXData_ApplicationName)
        Me.TabPage18.Controls.Add(Me.Label42)
        Me.TabPage18.Controls.Add(Me.GroupBox21)
        Me.TabPage18.Controls.Add(Me.Label41)
        Me.TabPage18.Location = New System.Drawing.Point(4, 22)
        Me.TabPage18.Name = "TabPage18"
        Me.TabPage18.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage18.Size = New System.Drawing.Size(867, 200)
        Me.TabPage18.TabIndex = 10
        Me.TabPage18.Text = "List XData"
        Me.TabPage18.UseVisualStyleBackColor = True
        '
        'txtListXData_ApplicationName
        '
        Me.txtListXData_ApplicationName.Location = New System.Drawing.Point(146, 31)
        Me.txtListXData_ApplicationName.Name = "txtListXData_ApplicationName"
        Me.txtListXData_ApplicationName.Size = New System.Drawing.Size(242, 20)
        Me.txtListXData_ApplicationName.TabIndex = 56
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(7, 34)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(137, 13)
        Me.Label42.TabIndex = 57
        Me.Label42.Text = "Application name (optional):"
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.Label36)
        Me.GroupBox21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox21.Location = New System.Drawing.Point(6, 131)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(855, 63)
        Me.GroupBox21.TabIndex = 50
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Notes:"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(10, 20)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(777, 13)
        Me.Label36.TabIndex = 33
        Me.Label36.Text = "Once the list is created, you can export it from the Results tab to Excel by sele" & _
            "cting the desired lines and pressing Ctrl + C or by pressing the ‘Export to Exce" & _
            "l’ button."
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(7, 6)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(191, 13)
        Me.Label41.TabIndex = 49
        Me.Label41.Text = "List External Entity Data (XData)"
        '
        'TabPage19
        '
        Me.TabPage19.Controls.Add(Me.btnImport_Page_Setup__List_Page_Setups)
        Me.TabPage19.Controls.Add(Me.GroupBox22)
        Me.TabPage19.Controls.Add(Me.Label43)
        Me.TabPage19.Controls.Add(Me.UserDGV1_ImportPageSetup)
        Me.TabPage19.Location = New System.Drawing.Point(4, 22)
        Me.TabPage19.Name = "TabPage19"
        Me.TabPage19.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage19.Size = New System.Drawing.Size(867, 200)
        Me.TabPage19.TabIndex = 11
        Me.TabPage19.Text = "Import Page Setup"
        Me.TabPage19.UseVisualStyleBackColor = True
        '
        'btnImport_Page_Setup__List_Page_Setups
        '
        Me.btnImport_Page_Setup__List_Page_Setups.Location = New System.Drawing.Point(242, 32)
        Me.btnImport_Page_Setup__List_Page_Setups.Name = "btnImport_Page_Setup__List_Page_Setups"
        Me.btnImport_Page_Setup__List_Page_Setups.Size = New System.Drawing.Size(108, 19)
        Me.btnImport_Page_Setup__List_Page_Setups.TabIndex = 56
        Me.btnImport_Page_Setup__List_Page_Setups.Text = "Refresh list"
        Me.btnImport_Page_Setup__List_Page_Setups.UseVisualStyleBackColor = True
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.Label47)
        Me.GroupBox22.Controls.Add(Me.Label44)
        Me.GroupBox22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox22.Location = New System.Drawing.Point(362, 51)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(499, 143)
        Me.GroupBox22.TabIndex = 55
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "Notes:"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.Red
        Me.Label47.Location = New System.Drawing.Point(6, 20)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(394, 13)
        Me.Label47.TabIndex = 34
        Me.Label47.Text = "Changes made to the files cannot be undone! Make sure your files are backed up."
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label44.Location = New System.Drawing.Point(6, 42)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(448, 52)
        Me.Label44.TabIndex = 33
        Me.Label44.Text = resources.GetString("Label44.Text")
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(7, 6)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(349, 13)
        Me.Label43.TabIndex = 52
        Me.Label43.Text = "Import Page Setup from Active Drawing to Multiple Drawings"
        '
        'UserDGV1_ImportPageSetup
        '
        Me.UserDGV1_ImportPageSetup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UserDGV1_ImportPageSetup.Location = New System.Drawing.Point(10, 51)
        Me.UserDGV1_ImportPageSetup.Name = "UserDGV1_ImportPageSetup"
        Me.UserDGV1_ImportPageSetup.Size = New System.Drawing.Size(346, 143)
        Me.UserDGV1_ImportPageSetup.TabIndex = 54
        '
        'TabPage20
        '
        Me.TabPage20.Controls.Add(Me.lblBarCodes_Error)
        Me.TabPage20.Controls.Add(Me.picBarCodes)
        Me.TabPage20.Controls.Add(Me.Label51)
        Me.TabPage20.Controls.Add(Me.txtBarCodes_Text_to_encode)
        Me.TabPage20.Controls.Add(Me.BarCodes_CopyToClipboard)
        Me.TabPage20.Controls.Add(Me.Label50)
        Me.TabPage20.Controls.Add(Me.cboBarCodes_Type)
        Me.TabPage20.Location = New System.Drawing.Point(4, 22)
        Me.TabPage20.Name = "TabPage20"
        Me.TabPage20.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage20.Size = New System.Drawing.Size(867, 200)
        Me.TabPage20.TabIndex = 12
        Me.TabPage20.Text = "BarCodes"
        Me.TabPage20.UseVisualStyleBackColor = True
        '
        'lblBarCodes_Error
        '
        Me.lblBarCodes_Error.AutoSize = True
        Me.lblBarCodes_Error.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBarCodes_Error.ForeColor = System.Drawing.Color.Red
        Me.lblBarCodes_Error.Location = New System.Drawing.Point(262, 41)
        Me.lblBarCodes_Error.Name = "lblBarCodes_Error"
        Me.lblBarCodes_Error.Size = New System.Drawing.Size(11, 13)
        Me.lblBarCodes_Error.TabIndex = 26
        Me.lblBarCodes_Error.Text = "-"
        '
        'picBarCodes
        '
        Me.picBarCodes.Location = New System.Drawing.Point(76, 65)
        Me.picBarCodes.Name = "picBarCodes"
        Me.picBarCodes.Size = New System.Drawing.Size(153, 96)
        Me.picBarCodes.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBarCodes.TabIndex = 25
        Me.picBarCodes.TabStop = False
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(7, 41)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(77, 13)
        Me.Label51.TabIndex = 24
        Me.Label51.Text = "Barcode Type:"
        '
        'txtBarCodes_Text_to_encode
        '
        Me.txtBarCodes_Text_to_encode.Location = New System.Drawing.Point(91, 11)
        Me.txtBarCodes_Text_to_encode.Name = "txtBarCodes_Text_to_encode"
        Me.txtBarCodes_Text_to_encode.Size = New System.Drawing.Size(755, 20)
        Me.txtBarCodes_Text_to_encode.TabIndex = 23
        '
        'BarCodes_CopyToClipboard
        '
        Me.BarCodes_CopyToClipboard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarCodes_CopyToClipboard.Location = New System.Drawing.Point(91, 167)
        Me.BarCodes_CopyToClipboard.Name = "BarCodes_CopyToClipboard"
        Me.BarCodes_CopyToClipboard.Size = New System.Drawing.Size(121, 23)
        Me.BarCodes_CopyToClipboard.TabIndex = 22
        Me.BarCodes_CopyToClipboard.Text = "Copy To Clipboard"
        Me.BarCodes_CopyToClipboard.UseVisualStyleBackColor = True
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(7, 14)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(82, 13)
        Me.Label50.TabIndex = 1
        Me.Label50.Text = "Text to encode:"
        '
        'cboBarCodes_Type
        '
        Me.cboBarCodes_Type.FormattingEnabled = True
        Me.cboBarCodes_Type.Location = New System.Drawing.Point(91, 38)
        Me.cboBarCodes_Type.Name = "cboBarCodes_Type"
        Me.cboBarCodes_Type.Size = New System.Drawing.Size(121, 21)
        Me.cboBarCodes_Type.TabIndex = 0
        '
        'radUseFolderConvertion
        '
        Me.radUseFolderConvertion.AutoSize = True
        Me.radUseFolderConvertion.Checked = True
        Me.radUseFolderConvertion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radUseFolderConvertion.Location = New System.Drawing.Point(208, 42)
        Me.radUseFolderConvertion.Name = "radUseFolderConvertion"
        Me.radUseFolderConvertion.Size = New System.Drawing.Size(76, 17)
        Me.radUseFolderConvertion.TabIndex = 22
        Me.radUseFolderConvertion.TabStop = True
        Me.radUseFolderConvertion.Text = "Use folder:"
        Me.radUseFolderConvertion.UseVisualStyleBackColor = True
        '
        'radUseFolderExport
        '
        Me.radUseFolderExport.AutoSize = True
        Me.radUseFolderExport.Checked = True
        Me.radUseFolderExport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radUseFolderExport.Location = New System.Drawing.Point(208, 42)
        Me.radUseFolderExport.Name = "radUseFolderExport"
        Me.radUseFolderExport.Size = New System.Drawing.Size(76, 17)
        Me.radUseFolderExport.TabIndex = 22
        Me.radUseFolderExport.TabStop = True
        Me.radUseFolderExport.Text = "Use folder:"
        Me.radUseFolderExport.UseVisualStyleBackColor = True
        '
        'chkUse_Spooler
        '
        Me.chkUse_Spooler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkUse_Spooler.AutoSize = True
        Me.chkUse_Spooler.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUse_Spooler.Location = New System.Drawing.Point(445, 604)
        Me.chkUse_Spooler.Name = "chkUse_Spooler"
        Me.chkUse_Spooler.Size = New System.Drawing.Size(134, 17)
        Me.chkUse_Spooler.TabIndex = 37
        Me.chkUse_Spooler.Text = "Send plot files together"
        Me.chkUse_Spooler.UseVisualStyleBackColor = True
        '
        'LogButton1
        '
        Me.LogButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LogButton1.Location = New System.Drawing.Point(644, 639)
        Me.LogButton1.Name = "LogButton1"
        Me.LogButton1.Size = New System.Drawing.Size(108, 23)
        Me.LogButton1.TabIndex = 38
        '
        'btnReplace_Text__NoneSelect
        '
        Me.btnReplace_Text__NoneSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReplace_Text__NoneSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReplace_Text__NoneSelect.Location = New System.Drawing.Point(515, 276)
        Me.btnReplace_Text__NoneSelect.Name = "btnReplace_Text__NoneSelect"
        Me.btnReplace_Text__NoneSelect.Size = New System.Drawing.Size(40, 19)
        Me.btnReplace_Text__NoneSelect.TabIndex = 39
        Me.btnReplace_Text__NoneSelect.Text = "None"
        Me.btnReplace_Text__NoneSelect.UseVisualStyleBackColor = True
        '
        'btnReplace_Text__Select
        '
        Me.btnReplace_Text__Select.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReplace_Text__Select.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReplace_Text__Select.Location = New System.Drawing.Point(469, 276)
        Me.btnReplace_Text__Select.Name = "btnReplace_Text__Select"
        Me.btnReplace_Text__Select.Size = New System.Drawing.Size(40, 19)
        Me.btnReplace_Text__Select.TabIndex = 40
        Me.btnReplace_Text__Select.Text = "All"
        Me.btnReplace_Text__Select.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(899, 692)
        Me.Controls.Add(Me.btnReplace_Text__NoneSelect)
        Me.Controls.Add(Me.btnReplace_Text__Select)
        Me.Controls.Add(Me.LogButton1)
        Me.Controls.Add(Me.TableLayoutPanel4)
        Me.Controls.Add(Me.grpPlotOffset)
        Me.Controls.Add(Me.chkUse_Spooler)
        Me.Controls.Add(Me.Image1)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.tabAction)
        Me.Controls.Add(Me.tabFilesSelection_BatchResults)
        Me.Controls.Add(Me.grpModelPaperOptions)
        Me.Controls.Add(Me.grpeTransmit)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnr)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.grpPlotStamp)
        Me.Controls.Add(Me.grpNumberCopies)
        Me.Controls.Add(Me.chkConfirmEachPlot)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnStartBatch)
        Me.Controls.Add(Me.grpDrawing_Orientation)
        Me.Controls.Add(Me.grpPlotArea)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(915, 730)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.GroupBox2.ResumeLayout(False)
        Me.grpMediaSizes.ResumeLayout(False)
        Me.tabFileSelection.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.grpPlotOffset.ResumeLayout(False)
        Me.grpPlotOffset.PerformLayout()
        Me.grpPlotArea.ResumeLayout(False)
        Me.grpPlotArea.PerformLayout()
        Me.grpDrawing_Orientation.ResumeLayout(False)
        Me.grpDrawing_Orientation.PerformLayout()
        Me.grpNumberCopies.ResumeLayout(False)
        Me.grpNumberCopies.PerformLayout()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCTBPlotStyles.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpExportedFileLocation.ResumeLayout(False)
        Me.grpExportedFileLocation.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.grpPlotStamp.ResumeLayout(False)
        Me.grpeTransmit.ResumeLayout(False)
        Me.grpeTransmit.PerformLayout()
        Me.grpModelPaperOptions.ResumeLayout(False)
        Me.grpModelPaperOptions.PerformLayout()
        Me.tabFilesSelection_BatchResults.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        Me.tabAction.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        Me.grpSTBPlotStyles.ResumeLayout(False)
        Me.TabPage10.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.TabPage21.ResumeLayout(False)
        Me.TabPage21.PerformLayout()
        Me.GroupBox33.ResumeLayout(False)
        Me.GroupBox33.PerformLayout()
        Me.GroupBox32.ResumeLayout(False)
        Me.GroupBox32.PerformLayout()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.grpReplace_Text__1Pair.ResumeLayout(False)
        Me.grpReplace_Text__1Pair.PerformLayout()
        Me.grpReplace_Text__Multiple_Pairs.ResumeLayout(False)
        Me.grpReplace_Text__Multiple_Pairs.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.TabPage11.ResumeLayout(False)
        Me.TabPage11.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage13.ResumeLayout(False)
        Me.TabPage13.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage14.ResumeLayout(False)
        Me.TabPage14.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabPage15.ResumeLayout(False)
        Me.TabPage15.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.TabPage16.ResumeLayout(False)
        Me.TabPage16.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.TabPage12.ResumeLayout(False)
        Me.TabPage12.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage17.ResumeLayout(False)
        Me.TabPage17.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.TabPage18.ResumeLayout(False)
        Me.TabPage18.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.TabPage19.ResumeLayout(False)
        Me.TabPage19.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.TabPage20.ResumeLayout(False)
        Me.TabPage20.PerformLayout()
        CType(Me.picBarCodes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
