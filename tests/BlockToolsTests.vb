Imports ClosedXML.Excel

''' <summary>
''' The block tools on the active drawing, through Form1's Start Batch with the AutoCAD stand-in
''' running the test's drawings (the last one active); the drawings are read back from the files
''' the jobs save.
''' </summary>
Public Class BlockToolsTests

    ''' <summary>A drawing from space-separated code/value pairs: the Model and Layout1 layouts with
    ''' their block records, the blocks and the entities given (67 1 = paper space), and more block
    ''' records and objects when given.</summary>
    Private Shared Function WriteDxf(ByVal sFolder As String, ByVal sName As String, ByVal sBlocks As String, ByVal sEntities As String,
                                     Optional ByVal sRecords As String = "", Optional ByVal sObjects As String = "") As String
        ' $TILEMODE 1 makes model space the active space, and $HANDSEED 100 lies above every
        ' handle the tests write. The Layout1 and Model layouts point through code 330 to the
        ' *Paper_Space record 2 and the *Model_Space record 4.
        Dim sDxf As String = "0 SECTION 2 HEADER 9 $HANDSEED 5 100 9 $TILEMODE 70 1 0 ENDSEC " &
            "0 SECTION 2 TABLES 0 TABLE 2 BLOCK_RECORD 5 1 0 BLOCK_RECORD 5 2 2 *Paper_Space 0 BLOCK_RECORD 5 4 2 *Model_Space " & sRecords & " 0 ENDTAB 0 ENDSEC " &
            "0 SECTION 2 BLOCKS 0 BLOCK 2 *Paper_Space 70 0 10 0 20 0 0 ENDBLK " & sBlocks & " 0 ENDSEC 0 SECTION 2 ENTITIES " & sEntities & " 0 ENDSEC " &
            "0 SECTION 2 OBJECTS 0 LAYOUT 5 3 100 AcDbPlotSettings 100 AcDbLayout 1 Layout1 71 1 330 2 " &
            "0 LAYOUT 5 6 100 AcDbPlotSettings 100 AcDbLayout 1 Model 71 0 330 4 " & sObjects & " 0 ENDSEC 0 EOF"
        Dim sFile As String = Path.Combine(sFolder, sName)
        File.WriteAllText(sFile, String.Join(vbLf, sDxf.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)) & vbLf)
        Return sFile
    End Function

    ''' <summary>For each object of that type in the file, the values of those codes, by spaces.</summary>
    Private Shared Function Values(ByVal sFile As String, ByVal sType As String, ByVal ParamArray iCodes() As Integer) As List(Of String)
        ' Lines are trimmed so that padded group codes still parse with CInt.
        Dim sLines() As String = File.ReadAllLines(sFile).Select(Function(s) s.Trim).ToArray
        Dim colObjects As New List(Of String)
        Dim dicPairs As Dictionary(Of Integer, String) = Nothing
        For i As Integer = 0 To sLines.Length - 2 Step 2
            Dim iCode As Integer = CInt(sLines(i))
            If iCode = 0 Then
                ' Each 0 code ends the object being collected. Codes the object lacks give "", and
                ' Trim drops the spaces left at the end, so an INSERT with 2 A 10 0 20 0 yields "A
                ' 0 0". The closing 0 EOF flushes the last object.
                If dicPairs IsNot Nothing Then colObjects.Add(String.Join(" ", iCodes.Select(Function(c) If(dicPairs.ContainsKey(c), dicPairs(c), ""))).Trim)
                ' Any other type, such as ENDBLK or SEQEND, stops collection until the next object
                ' of sType.
                dicPairs = If(sLines(i + 1) = sType, New Dictionary(Of Integer, String), Nothing)
            ElseIf dicPairs IsNot Nothing AndAlso Not dicPairs.ContainsKey(iCode) Then
                dicPairs.Add(iCode, sLines(i + 1))
            End If
        Next
        Return colObjects
    End Function

    ''' <summary>
    ''' BOX defines A as a line from (0, 0) to (1, 2), with extents 0..1 x 0..2. RING defines B as a
    ''' circle of radius 1 at the origin, with extents -1..1 x -1..1.
    ''' </summary>
    Private Const BOX As String = "0 BLOCK 2 A 70 0 10 0 20 0 0 LINE 8 0 10 0 20 0 11 1 21 2 0 ENDBLK "
    Private Const RING As String = "0 BLOCK 2 B 70 0 10 0 20 0 0 CIRCLE 8 0 10 0 20 0 40 1 0 ENDBLK "
    ''' <summary>Block DYN (0..1 x 0..2) made dynamic as AutoCAD writes it: a visibility parameter with
    ''' the states Open and Closed under its record's ACAD_ENHANCEDBLOCK evaluation graph.</summary>
    Private Const DYN As String = "0 BLOCK 2 DYN 70 0 10 0 20 0 0 LINE 8 0 10 0 20 0 11 1 21 2 0 ENDBLK "
    ''' <summary>
    ''' The record, handle 30, owns the extension dictionary 31. Its ACAD_ENHANCEDBLOCK entry is the
    ''' graph 32, which holds the visibility parameter 33; 92 2 counts its states, each listed with
    ''' 94 0 and 95 0.
    ''' </summary>
    Private Const DYN_RECORD As String = "0 BLOCK_RECORD 5 30 102 {ACAD_XDICTIONARY 360 31 102 } 2 DYN"
    Private Const DYN_OBJECTS As String = "0 DICTIONARY 5 31 330 30 3 ACAD_ENHANCEDBLOCK 360 32 0 ACAD_EVALUATION_GRAPH 5 32 330 31 " &
        "0 BLOCKVISIBILITYPARAMETER 5 33 330 32 100 AcDbBlockVisibilityParameter 301 Visibility1 92 2 303 Open 94 0 95 0 303 Closed 94 0 95 0"
    ''' <summary>
    ''' An attribute definition with tag NUMBER, prompt No and default x. A block holding it is
    ''' written with flag 70 2, which DXF uses for blocks with attributes.
    ''' </summary>
    Private Const DOOR_TAG As String = "0 ATTDEF 8 0 10 0 20 0 40 1 1 x 100 AcDbAttributeDefinition 3 No 2 NUMBER 70 0 "
    ''' <summary>acad running the drawings (the last one active) and a Form1 connected to it;
    ''' Dispose closes the form and stops acad and the other process (Excel) if any.</summary>
    Private Class Session
        Implements IDisposable
        ''' <summary>
        ''' Dialogs are answered Cancel unless a test sets Answer before running.
        ''' </summary>
        Public ReadOnly Closer As New DialogCloser With {.Answer = DialogResult.Cancel}
        Public ReadOnly Frm As Batch_Plot_DWG.Form1
        Private ReadOnly m_oAcad As Process
        Private ReadOnly m_oOther As Process

        Public Sub New(ByVal sFiles() As String, Optional ByVal oOther As Process = Nothing)
            m_oOther = oOther
            ' acad starts before Form1 because the form connects to the running session when
            ' shown. The connection's dialog texts are then cleared, so tests see only their own.
            m_oAcad = StartStandIn("stubs/AutoCAD/acad", "acad", sFiles)
            Frm = ShowForm1(Closer)
            Closer.Texts.Clear()
        End Sub

        ''' <summary>Chooses the source and the job's tab and clicks Start Batch; returns the Batch
        ''' Results rows without the drawing, as "value|value|...".</summary>
        Public Function Run(ByVal sTab As String, Optional ByVal sSource As String = "Active Drawing") As List(Of String)
            ' Tabs are picked by caption, and First throws if no tab has that caption.
            Frm.tabFileSelection.SelectedTab = Frm.tabFileSelection.TabPages.Cast(Of TabPage).First(Function(t) t.Text = sSource)
            Frm.tabAction.SelectedTab = Frm.tabAction.TabPages.Cast(Of TabPage).First(Function(t) t.Text = sTab)
            ' Clearing the grid first means a run that a check stops returns an empty list instead
            ' of the previous run's rows.
            Frm.UserDGV1_BatchResults.DataGridView1.DataSource = Nothing
            CallPrivate(Frm, "btnStartBatch_Click", Nothing, EventArgs.Empty)
            Dim dt As DataTable = TryCast(Frm.UserDGV1_BatchResults.DataGridView1.DataSource, DataTable)
            If dt Is Nothing Then Return New List(Of String)
            ' Empty values are kept here, so an empty last column leaves a trailing "|".
            Return dt.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray.Skip(1))).ToList
        End Function

        ''' <summary>The Status the job gave the active drawing.</summary>
        Public Function Status() As String
            Dim oBatch As Object = Frm.GetType.GetProperty("m_cBatch", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(Frm)
            ' Row 0 of dtFiles is the active drawing, the only file of the Active Drawing source.
            Return CType(oBatch, Batch_Plot_DWG.clsBatch).dtFiles.Rows(0)("Status").ToString
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Frm.Close()
            Closer.Dispose()
            QuitStandIn(m_oAcad)
            If m_oOther IsNot Nothing Then QuitStandIn(m_oOther)
        End Sub
    End Class

    <Fact>
    Public Sub RenameBlockDefinitions_RenamesThePairsFoundAndTheReferencesFollow()
        Dim sFolder As String = NewFolder()
        Dim sPlan As String = WriteDxf(sFolder, "plan.dxf", BOX & RING, "0 INSERT 8 0 2 A 10 0 20 0 0 INSERT 8 0 2 B 10 5 20 5")
        Dim sBook As String = Path.Combine(sFolder, "names.xlsx")
        Using oBook As New XLWorkbook
            Dim oSheet As IXLWorksheet = oBook.AddWorksheet("Names")
            ' A header row comes first, then the pairs, written to columns D and E: i = 2 puts "a"
            ' in D2 and i = 3 puts "BOX" in E2.
            Dim sPairs() As String = {"Old", "New", "a", "BOX", "C", "D", "B", "BOX"}
            For i As Integer = 0 To sPairs.Length - 1
                oSheet.Cell(i \ 2 + 1, 4 + i Mod 2).Value = sPairs(i)
            Next
            oBook.SaveAs(sBook)
        End Using
        ' An EXCEL process started through stubs/Excel/excel has names.xlsx open. Passing that
        ' process to Session makes Dispose quit it.
        Using o As New Session({sPlan}, StartStandIn("stubs/Excel/excel", "EXCEL", sBook))
            ' A mistake the check catches: no Old Name Column.
            o.Frm.txtRenameBlockDefinitions_ExcelFile.Text = sBook
            ' An empty Old Name Column fails the check, giving no rows, one message and both
            ' references unchanged.
            o.Frm.txtRenameBlockDefinitions_OldNameColumn.Text = ""
            Assert.Empty(o.Run("Rename Block Definitions"))
            Assert.Equal({"Please fill the 'Old Name Column' box!"}, o.Closer.Texts)
            Assert.Equal({"A 0 0", "B 5 5"}, Values(sPlan, "INSERT", 2, 10, 20))

            o.Frm.txtRenameBlockDefinitions_OldNameColumn.Text = "D"
            ' Old names match regardless of case, so "a" renames A to BOX. C is no block. B is
            ' refused because the first pair already took BOX.
            Assert.Equal({"a|BOX|Renamed.", "C|D|Not found.", "B|BOX|New name already used."}, o.Run("Rename Block Definitions"))
        End Using
        Assert.Equal({"*Paper_Space", "BOX", "B"}, Values(sPlan, "BLOCK", 2))
        Assert.Equal({"BOX", "B"}, Values(sPlan, "INSERT", 2))
    End Sub

    <Fact>
    Public Sub ListBlockReferences_ListsEachSpaceWithAttributesAndDeletesAnEmptyOnesReferenceOnYes()
        ' Reference 20 of DOOR, on layer DOORS, has X scale 2, rotation 90 and attribute NUMBER =
        ' D1. References 21 (model space) and 22 (paper space, 67 1) point to the empty block E.
        Dim sPlan As String = WriteDxf(NewFolder(), "plan.dxf", "0 BLOCK 2 DOOR 70 2 10 0 20 0 " & DOOR_TAG & "0 ENDBLK 0 BLOCK 2 E 70 0 10 0 20 0 0 ENDBLK ",
                                       "0 INSERT 5 20 8 DOORS 2 DOOR 10 1 20 2 30 0 41 2 50 90 66 1 0 ATTRIB 8 0 10 1 20 2 40 1 1 D1 2 NUMBER 70 0 0 SEQEND " &
                                       "0 INSERT 5 21 8 0 2 E 10 0 20 0 0 INSERT 5 22 67 1 8 0 2 E 10 3 20 3")
        Using o As New Session({sPlan})
            o.Closer.Answer = DialogResult.No
            o.Frm.chkListBlockReferences_ListAttributes.Checked = True
            o.Frm.chkListBlockReferences_DetectEmptyBlockReferences.Checked = True
            ' Each row lists space, block, layer, insertion point, X, Y and Z scale, rotation,
            ' handle, attributes and note; the unset 42 and 43 give 1.
            Assert.Equal({"Model|DOOR|DOORS|1, 2, 0|2|1|1|90|20|NUMBER = D1|", "Model|E|0|0, 0, 0|1|1|1|0|21||Reference kept.",
                          "Layout1|E|0|3, 3, 0|1|1|1|0|22||Reference kept."}, o.Run("List Block References"))
            ' There is one prompt per reference to E, and answering No keeps both.
            Assert.Equal(2, o.Closer.Texts.Count)
            Assert.StartsWith("The definition of block E is empty. Delete its reference 21", o.Closer.Texts(0))

            o.Closer.Answer = DialogResult.Yes
            o.Frm.chkListBlockReferences_ListAttributes.Checked = False
            ' With Yes both E references are deleted, and the DOOR row ends with an empty note.
            Assert.Equal({"|", "|Reference deleted.", "|Reference deleted."}, o.Run("List Block References").Select(Function(s) s.Substring(s.LastIndexOf("|"c))))
        End Using
        Assert.Equal({"DOOR"}, Values(sPlan, "INSERT", 2))
    End Sub

    <Fact>
    Public Sub ReplaceBlocks_ReplacesTheCheckedSpacesReferencesByTheSourcesBlocksKeepingAttributeValues()
        Dim sFolder As String = NewFolder()
        ' The library's DOOR nests a KNOB reference and adds a WIDTH attribute with default 900
        ' next to NUMBER; the library also holds KNOB and A.
        Dim sLibrary As String = WriteDxf(sFolder, "library.dxf", "0 BLOCK 2 DOOR 70 2 10 0 20 0 0 INSERT 8 0 2 KNOB 10 1 20 1 " & DOOR_TAG &
                                          "0 ATTDEF 8 0 10 0 20 1 40 1 1 900 100 AcDbAttributeDefinition 3 W 2 WIDTH 70 0 0 ENDBLK " &
                                          "0 BLOCK 2 KNOB 70 0 10 0 20 0 0 CIRCLE 8 0 10 0 20 0 40 0.1 0 ENDBLK " & BOX, "")
        ' The plan's DOOR has only NUMBER, and its reference 20 holds D7. A is referenced once in
        ' model space (21) and once in paper space (22).
        Dim sPlan As String = WriteDxf(sFolder, "plan.dxf", "0 BLOCK 2 DOOR 70 2 10 0 20 0 " & DOOR_TAG & "0 ENDBLK " & BOX,
                                       "0 INSERT 5 20 8 DOORS 2 DOOR 10 4 20 5 30 0 41 2 42 3 50 90 66 1 0 ATTRIB 8 0 10 4 20 5 40 1 1 D7 2 NUMBER 70 0 0 SEQEND " &
                                       "0 INSERT 5 21 8 0 2 A 10 9 20 9 0 INSERT 5 22 67 1 8 0 2 A 10 3 20 3")
        Using o As New Session({sLibrary, sPlan})
            ' A mistake the check catches: no suffix.
            o.Frm.txtReplaceBlocks_SourceDrawing.Text = sLibrary
            o.Frm.txtReplaceBlocks_Suffix.Text = ""
            Assert.Empty(o.Run("Replace Blocks"))
            Assert.Equal({"Please enter a value for the suffix (any alphanumeric characters)!"}, o.Closer.Texts)

            o.Frm.txtReplaceBlocks_Suffix.Text = "_old"
            o.Frm.chkReplaceBlocks_ModelSpace.Checked = True
            o.Frm.chkReplaceBlocks_AllPaperSpaces.Checked = False
            o.Frm.radReplaceBlocks_PreserveExistingAttValues.Checked = True
            o.Frm.chkReplaceBlocks_DeleteMatchedReferences.Checked = True
            o.Frm.chkReplaceBlocks_DeleteMatchedDefinitions.Checked = True
            ' Only the two model space references are replaced; the last column is cut off before
            ' comparing.
            Assert.Equal({"Model|DOOR|20", "Model|A|21"}, o.Run("Replace Blocks").Select(Function(s) s.Substring(0, s.LastIndexOf("|"c))))
            ' The status names A_old as kept because paper space reference 22 still uses it.
            Assert.StartsWith("Done. A_old kept: ", o.Status)
        End Using
        ' DOOR_old went, A_old stays for the paper space reference; the source's KNOB came along.
        Assert.Equal({"*Paper_Space", "A_old", "DOOR", "KNOB", "A"}, Values(sPlan, "BLOCK", 2))
        ' The replaced references keep their insertion points, and the library's nested KNOB
        ' reference now sits inside DOOR.
        Assert.Equal({"KNOB 1 1", "A_old 3 3", "DOOR 4 5", "A 9 9"}, Values(sPlan, "INSERT", 2, 10, 20))
        ' Preserve Existing Attribute Values keeps D7 for NUMBER, while the new WIDTH attribute
        ' takes the library's default 900.
        Assert.Equal({"D7 NUMBER", "900 WIDTH"}, Values(sPlan, "ATTRIB", 1, 2))
    End Sub

    <Fact>
    Public Sub ReplaceBlocks_TheSourcePickerKeepsANetworkPathWhole()
        Dim dt As New DataTable
        dt.Columns.Add("Path and File Name")
        dt.Rows.Add("\\server\blocks\library.dwg")
        ' Selecting the list entry puts its path into Tag with both leading backslashes intact.
        Using frm As New Batch_Plot_DWG.frmDwgFileSelection(dt)
            frm.ListBox1.SelectedIndex = 0
            Assert.Equal("\\server\blocks\library.dwg", frm.Tag)
        End Using
    End Sub

    <Fact>
    Public Sub ArrangeBlocks_StacksTheActiveSpacesReferencesByNameUnderTheirExtents()
        Dim sPlan As String = WriteDxf(NewFolder(), "plan.dxf", BOX & RING,
                                       "0 INSERT 8 0 2 B 10 10 20 10 0 INSERT 8 0 2 A 10 0 20 0 0 INSERT 8 0 2 A 10 5 20 5 0 INSERT 67 1 8 0 2 A 10 7 20 7")
        Using o As New Session({sPlan})
            ' A mistake the check catches: another source than the active drawing.
            Assert.Empty(o.Run("Arrange Blocks", "All Open Drawings"))
            Assert.Equal({"This tool works on the active space of the active drawing only. Please select the Active Drawing tab."}, o.Closer.Texts)
            Assert.Equal("B 10 10", Values(sPlan, "INSERT", 2, 10, 20)(0))

            ' The paper space A is left out because $TILEMODE 1 makes model space active. Sorted
            ' by name, the two A's stack first down from the top 11: the first, with extents
            ' 9..11, goes to (0, 9), and the next, at 7..9, to (0, 7). B's -1..1 below them gives
            ' (1, 6). Values lists them in file order, B first.
            Assert.Equal(3, o.Run("Arrange Blocks").Count)
        End Using
        ' Extents A(0,0): 0..1 x 0..2, A(5,5): 5..6 x 5..7, B(10,10): 9..11 x 9..11; the column's top left is (0, 11).
        Assert.Equal({"B 1 6", "A 0 9", "A 0 7", "A 7 7"}, Values(sPlan, "INSERT", 2, 10, 20))
    End Sub

    <Fact>
    Public Sub InsertAllBlocks_InsertsEachBlockInAColumnWithItsNameAndSkipsXrefsAndAnonymousOnes()
        ' The anonymous *U1 (flag 1) and the xref X (flag 4) are skipped, leaving A and B.
        Dim sPlan As String = WriteDxf(NewFolder(), "plan.dxf", BOX & RING & "0 BLOCK 2 *U1 70 1 10 0 20 0 0 ENDBLK 0 BLOCK 2 X 70 4 10 0 20 0 1 x.dwg 0 ENDBLK", "")
        Using o As New Session({sPlan})
            ' A mistake the check catches: an offset that is no number.
            o.Frm.txtInsertAllBlocks_OffsetBetweenBlocks.Text = "1 m"
            Assert.Empty(o.Run("Insert All Blocks"))
            Assert.Equal({"Please a numeric value for the offset!"}, o.Closer.Texts)
            Assert.Empty(Values(sPlan, "INSERT", 2))

            o.Frm.txtInsertAllBlocks_OffsetBetweenBlocks.Text = "1"
            o.Frm.txtInsertAllBlocks_OffsetBetweenBlocksAndBlocksNames.Text = "0.5"
            o.Frm.txtInsertAllBlocks_Height_BlockName.Text = "0.25"
            o.Frm.chkInsertAllBlocks_InsertTextWithBlockNames.Checked = True
            o.Frm.chkInsertAllBlocks_SkipStarBlocks.Checked = True
            ' A's top sits at 0, so its base goes to y -2. B's top goes 1 below A's bottom, at -3,
            ' giving base y -4, and putting its left edge at 0 gives x 1.
            Assert.Equal({"A|0, -2, 0", "B|1, -4, 0"}, o.Run("Insert All Blocks").Select(Function(s) s.Substring(0, s.LastIndexOf("|"c))))
        End Using
        ' A: 0..1 x 0..2 from (0, 0) down; B: -1..1 x -1..1 from (0, -2 - 1) down.
        Assert.Equal({"A 0 -2", "B 1 -4"}, Values(sPlan, "INSERT", 2, 10, 20))
        ' Each name text starts 0.5 right of its block's extents, at their bottom, with height
        ' 0.25. A's right edge 1 gives x 1.5 at y -2; B's right edge 1 + 1 = 2 gives 2.5 at y -5.
        Assert.Equal({"A 1.5 -2 0.25", "B 2.5 -5 0.25"}, Values(sPlan, "TEXT", 1, 10, 20, 40))
    End Sub

    <Fact>
    Public Sub InsertAllBlocks_InsertsADynamicBlockInEachStateWithTheStatesNames()
        ' DYN's record and objects make it a dynamic block with the visibility states Open and
        ' Closed.
        Dim sPlan As String = WriteDxf(NewFolder(), "plan.dxf", DYN, "", DYN_RECORD, DYN_OBJECTS)
        Using o As New Session({sPlan})
            o.Frm.txtInsertAllBlocks_OffsetBetweenDynamicBlocksStates.Text = "1"
            o.Frm.txtInsertAllBlocks_Height_BlockState.Text = "0.5"
            o.Frm.chkInsertAllBlocks_InsertTextWithBlockNames.Checked = False
            o.Frm.chkInsertAllBlocks_InsertDynamicBlocksInAllTheirStates.Checked = True
            o.Frm.chkInsertAllBlocks_InsertDynStatesNames.Checked = True
            Assert.Equal(2, o.Run("Insert All Blocks").Count)
        End Using
        ' Code 1000 is read from each reference's extended data, which holds its state. Closed
        ' sits 1 + 1 = 2 right of Open, the block's width plus the state offset.
        Assert.Equal({"DYN 0 -2 Open", "DYN 2 -2 Closed"}, Values(sPlan, "INSERT", 2, 10, 20, 1000))
        ' Each state's name goes 0.5 below the block's bottom edge at y -2, with height 0.5.
        Assert.Equal({"Open 0 -2.5 0.5", "Closed 2 -2.5 0.5"}, Values(sPlan, "TEXT", 1, 10, 20, 40))
    End Sub

    <Fact>
    Public Sub ReplaceBlocks_KeepsTheOldReferencesDynamicPropertyValues()
        Dim sFolder As String = NewFolder()
        Dim sLibrary As String = WriteDxf(sFolder, "library.dxf", DYN, "", DYN_RECORD, DYN_OBJECTS)
        ' The plan's reference 20 holds Visibility1 = Closed as extended data.
        Dim sPlan As String = WriteDxf(sFolder, "plan.dxf", DYN, "0 INSERT 5 20 8 0 2 DYN 10 4 20 5 1001 Visibility1 1000 Closed", DYN_RECORD, DYN_OBJECTS)
        Using o As New Session({sLibrary, sPlan})
            o.Frm.txtReplaceBlocks_SourceDrawing.Text = sLibrary
            o.Frm.txtReplaceBlocks_Suffix.Text = "_old"
            o.Frm.chkReplaceBlocks_ModelSpace.Checked = True
            o.Frm.chkReplaceBlocks_DeleteMatchedReferences.Checked = True
            o.Frm.chkReplaceBlocks_PreserveDynamicPropValues.Checked = True
            Assert.Single(o.Run("Replace Blocks"))
        End Using
        ' The replacing reference keeps the insertion point (4, 5) and the Closed state.
        Assert.Equal({"DYN 4 5 Closed"}, Values(sPlan, "INSERT", 2, 10, 20, 1000))
    End Sub

End Class
