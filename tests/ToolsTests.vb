''' <summary>
''' System Variables, Purge and Audit, List XData and Import Page Setup: Start Batch on Form1 over
''' a Drag and Drop list of DXF drawings, with the AutoCAD stand-in running.
''' </summary>
Public Class ToolsTests

    ''' <summary>DXF text from "code value" groups separated by "|".</summary>
    Private Shared Function Dxf(ByVal ParamArray sParts() As String) As String
        Return String.Join(vbLf, String.Join("|", sParts).Split("|"c).Select(Function(g) g.Substring(0, g.IndexOf(" "c)) & vbLf & g.Substring(g.IndexOf(" "c) + 1)))
    End Function

    ''' <summary>A drawing with blocks USED (inserted), UNUSED (only holding NESTED) and NESTED, an
    ''' insert of the undefined block MISSING and a circle on the undefined layer GHOST, and
    ''' extended data on a model space line, a paper space line and a line in block USED.</summary>
    Private Shared Function Drawing(ByVal sFolder As String, ByVal sName As String, ByVal iInsUnits As Integer, Optional ByVal sObjects As String = "") As String
        Dim sFile As String = Path.Combine(sFolder, sName)
        ' Holds the flags, the base point and code 3; each BLOCK appends its name after it.
        Dim sBlock As String = "|70 0|10 0.0|20 0.0|30 0.0|3 "
        File.WriteAllText(sFile, Dxf(
            "0 SECTION|2 HEADER|9 $ACADVER|1 AC1015|9 $HANDSEED|5 100|9 $INSUNITS|70 " & iInsUnits & "|9 $CLAYER|8 0|9 $EXTMIN|10 1.0|20 2.0|30 0.0|0 ENDSEC",
            "0 SECTION|2 TABLES|0 TABLE|2 LAYER|70 4|0 LAYER|2 0|70 0|62 7|6 Continuous|0 LAYER|2 WALLS|70 0|62 1|6 Continuous",
            "0 LAYER|2 NESTLAYER|70 0|62 2|6 Continuous|0 LAYER|2 EMPTY|70 0|62 3|6 Continuous|0 ENDTAB",
            "0 TABLE|2 BLOCK_RECORD|70 3|0 BLOCK_RECORD|5 1A|2 USED|0 BLOCK_RECORD|5 1B|2 UNUSED|0 BLOCK_RECORD|5 1C|2 NESTED|0 ENDTAB|0 ENDSEC",
            "0 SECTION|2 BLOCKS|0 BLOCK|5 20|8 0|2 *Model_Space" & sBlock & "*Model_Space|0 ENDBLK|5 21|8 0",
            "0 BLOCK|5 22|8 0|2 *Paper_Space" & sBlock & "*Paper_Space|0 ENDBLK|5 23|8 0",
            "0 BLOCK|5 24|8 0|2 USED" & sBlock & "USED|0 LINE|5 25|8 0|10 0.0|20 0.0|30 0.0|11 1.0|21 1.0|31 0.0|1001 APP1|1000 in block|0 ENDBLK|5 26|8 0",
            "0 BLOCK|5 27|8 0|2 UNUSED" & sBlock & "UNUSED|0 INSERT|5 28|8 0|2 NESTED|10 0.0|20 0.0|30 0.0|0 ENDBLK|5 29|8 0",
            "0 BLOCK|5 2A|8 0|2 NESTED" & sBlock & "NESTED|0 LINE|5 2B|8 NESTLAYER|10 0.0|20 0.0|30 0.0|11 1.0|21 1.0|31 0.0|0 ENDBLK|5 2C|8 0|0 ENDSEC",
            "0 SECTION|2 ENTITIES|0 INSERT|5 30|8 WALLS|2 USED|10 5.0|20 5.0|30 0.0",
            "0 LINE|5 31|8 WALLS|10 0.0|20 0.0|30 0.0|11 9.0|21 9.0|31 0.0|1001 APP1|1000 hello|1070 7|1010 1.0|1020 2.0|1030 3.0|1001 APP2|1040 2.5",
            "0 LINE|5 32|8 0|67 1|10 0.0|20 0.0|30 0.0|11 1.0|21 1.0|31 0.0|1001 APP1|1000 paper",
            "0 INSERT|5 33|8 GHOST|2 MISSING|10 0.0|20 0.0|30 0.0|0 CIRCLE|5 34|8 GHOST|10 0.0|20 0.0|30 0.0|40 1.0|0 ENDSEC") &
            If(sObjects = "", "", vbLf & Dxf(sObjects)) & vbLf & "  0" & vbLf & "EOF" & vbLf)
        Return sFile
    End Function

    ''' <summary>An OBJECTS section with these page setups ("name;plot device;media" each).</summary>
    Private Shared Function PageSetups(ByVal ParamArray sSetups() As String) As String
        ' Root dictionary C points ACAD_PLOTSETTINGS to dictionary 40, which names each setup.
        ' Each PLOTSETTINGS holds the name, device and media in codes 1, 2 and 4, with
        ' monochrome.ctb in code 7. "Draft;None;" gives an empty media.
        Dim sEntries As String = "", sObjects As String = ""
        For i As Integer = 0 To sSetups.Length - 1
            Dim s() As String = sSetups(i).Split(";"c)
            sEntries &= "|3 " & s(0) & "|350 4" & i
            sObjects &= "|0 PLOTSETTINGS|5 4" & i & "|330 40|100 AcDbPlotSettings|1 " & s(0) & "|2 " & s(1) & "|4 " & s(2) & "|7 monochrome.ctb|70 688|73 1|74 5"
        Next
        Return "0 SECTION|2 OBJECTS|0 DICTIONARY|5 C|330 0|100 AcDbDictionary|3 ACAD_PLOTSETTINGS|350 40|0 DICTIONARY|5 40|330 C|100 AcDbDictionary" &
               sEntries & sObjects & "|0 ENDSEC"
    End Function

    ''' <summary>Starts "AutoCAD" with the drawings open (the last active), shows Form1 with the
    ''' action tab and the files in the Drag and Drop list, lets fnSetup set the controls, clicks
    ''' Start Batch and returns the Batch Results.</summary>
    Private Shared Function RunJob(ByVal sOpen() As String, ByVal sFiles() As String, ByVal fnTab As Func(Of Batch_Plot_DWG.Form1, TabPage),
                                   Optional ByVal fnSetup As Action(Of Batch_Plot_DWG.Form1) = Nothing) As DataTable
        Dim oAcad As Process = StartStandIn("stubs/AutoCAD/acad", "acad", sOpen)
        Try
            Using oCloser As New DialogCloser With {.Answer = DialogResult.Cancel}
                Dim frm As Batch_Plot_DWG.Form1 = ShowForm1(oCloser)
                frm.tabAction.SelectedTab = fnTab(frm)
                frm.UserDGV_DragDrop.AddDroppedFiles(sFiles)
                If fnSetup IsNot Nothing Then fnSetup(frm)
                frm.btnStartBatch.PerformClick()
                Dim dt As DataTable = CType(frm.UserDGV1_BatchResults.DataGridView1.DataSource, DataTable)
                frm.Close()
                Return dt
            End Using
        Finally
            QuitStandIn(oAcad)
        End Try
    End Function

    ''' <summary>
    ''' DBNull gives an empty string.
    ''' </summary>
    Private Shared Function Column(ByVal dt As DataTable, ByVal sName As String) As String()
        Return dt.Rows.Cast(Of DataRow).Select(Function(r) r(sName).ToString).ToArray
    End Function

    <Fact>
    Public Sub SystemVariables_OneRowPerDrawingWithSizeDateAndEachListedVariable()
        Dim sFolder As String = NewFolder()
        Dim sA As String = Drawing(sFolder, "a.dxf", 4)
        Dim sB As String = Drawing(sFolder, "b.dxf", 6)
        Dim sMissing As String = Path.Combine(sFolder, "missing.dxf")
        ' Only a.dxf is open; b.dxf is on disk and missing.dxf does not exist, yet each gets one
        ' row, in list order.
        Dim dt As DataTable = RunJob({sA}, {sA, sB, sMissing}, Function(f) f.TabPage6)

        Assert.Equal({"Path and File Name", "Status", "Size", "Date Saved", "ACADVER", "DWGCODEPAGE"}, dt.Columns.Cast(Of DataColumn).Take(6).Select(Function(c) c.ColumnName))
        Assert.Equal({sA, sB, sMissing}, Column(dt, "Path and File Name"))
        Assert.Equal({"Done.", "Done.", "File not found."}, Column(dt, "Status"))
        ' Size and Date Saved are compared with .NET's own ToString of the file's length and last
        ' write time.
        Assert.Equal(New FileInfo(sB).Length.ToString, dt.Rows(1)("Size"))
        Assert.Equal(New FileInfo(sB).LastWriteTime.ToString, dt.Rows(1)("Date Saved"))
        ' A missing file leaves its variable cells empty. A point prints as comma-separated
        ' numbers without trailing zeros, so $EXTMIN 1.0,2.0,0.0 reads "1, 2, 0". Drawing writes
        ' no $DWGCODEPAGE, and that cell holds an Error: text while the row's Status is still
        ' Done.
        Assert.Equal({"AC1015", "AC1015", ""}, Column(dt, "ACADVER"))
        Assert.Equal({"4", "6", ""}, Column(dt, "INSUNITS"))
        Assert.Equal("1, 2, 0", dt.Rows(0)("EXTMIN"))
        Assert.StartsWith("Error: ", dt.Rows(0)("DWGCODEPAGE").ToString)
    End Sub

    <Fact>
    Public Sub PurgeAndAudit_PurgesAuditsAndPurgesAgainInThatOrderThenSaves()
        Dim sFolder As String = NewFolder()
        Dim sA As String = Drawing(sFolder, "a.dxf", 4)
        Dim dt As DataTable = RunJob({sA}, {sA}, Function(f) f.TabPage11,
                                     Sub(f)
                                         f.chkPurgeAll.Checked = True
                                         f.chkAuditAndFixErrors.Checked = True
                                         f.chkPurgeAllAgain.Checked = True
                                     End Sub)

        ' The Status names each chosen step in run order.
        Assert.Equal("Purge All, Audit and Fix Errors, Purge All Again: done, saved.", dt.Rows(0)("Status"))
        Dim sText As String = File.ReadAllText(sA)
        ' NESTED was in use until UNUSED went; MISSING's insert and GHOST's circle were mended.
        Assert.Contains(vbLf & "USED" & vbCr, sText)
        ' The saved file ends its lines with CR LF, so a name between LF and CR matches only a
        ' whole value line. USED alone would also match inside UNUSED.
        For Each sGone As String In {"UNUSED", vbLf & "NESTED" & vbCr, "MISSING", "GHOST", "EMPTY"}
            Assert.DoesNotContain(sGone, sText)
        Next
        Assert.Contains("CIRCLE", sText)
    End Sub

    <Fact>
    Public Sub PurgeAll_RemovesTheUnusedBlockAndLayerAndKeepsTheBlockInUse()
        Dim sFolder As String = NewFolder()
        Dim sA As String = Drawing(sFolder, "a.dxf", 4)
        Dim dt As DataTable = RunJob({sA}, {sA}, Function(f) f.TabPage11,
                                     Sub(f)
                                         f.chkPurgeAll.Checked = True
                                         f.chkAuditAndFixErrors.Checked = False
                                         f.chkPurgeAllAgain.Checked = False
                                     End Sub)

        Assert.Equal("Purge All: done, saved.", dt.Rows(0)("Status"))
        Dim sText As String = File.ReadAllText(sA)
        ' One pass keeps NESTED, which UNUSED still inserted when the pass ran, and without an
        ' audit the MISSING insert stays. The three-step test loses both.
        For Each sKept As String In {vbLf & "USED" & vbCr, vbLf & "NESTED" & vbCr, "WALLS", "MISSING"}
            Assert.Contains(sKept, sText)
        Next
        Assert.DoesNotContain("UNUSED", sText)
        Assert.DoesNotContain("EMPTY", sText)
    End Sub

    <Fact>
    Public Sub ListXData_RowPerItemOfModelAndPaperSpaceOnlyForTheNamedApplication()
        Dim sFolder As String = NewFolder()
        Dim sA As String = Drawing(sFolder, "a.dxf", 4)
        ' An empty application name lists every application, one row per group: path, handle,
        ' class, layer, application, code and value. The 1010, 1020 and 1030 groups make one point
        ' row, and the line inside block USED gives none.
        Dim dt As DataTable = RunJob({sA}, {sA}, Function(f) f.TabPage18, Sub(f) f.txtListXData_ApplicationName.Text = "")

        Assert.Equal({sA & "|31|AcDbLine|WALLS|APP1|1000|hello", sA & "|31|AcDbLine|WALLS|APP1|1070|7", sA & "|31|AcDbLine|WALLS|APP1|1010|1, 2, 3",
                      sA & "|31|AcDbLine|WALLS|APP2|1040|2.5", sA & "|32|AcDbLine|0|APP1|1000|paper"},
                     dt.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))

        ' app2 matches APP2, so the filter ignores case.
        dt = RunJob({sA}, {sA}, Function(f) f.TabPage18, Sub(f) f.txtListXData_ApplicationName.Text = "app2")
        Assert.Equal({sA & "|31|AcDbLine|WALLS|APP2|1040|2.5"}, dt.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
    End Sub

    <Fact>
    Public Sub ImportPageSetup_CopiesTheSelectedSetupIntoEachDrawingReplacingOneOfTheSameName()
        Dim sFolder As String = NewFolder()
        Dim sSource As String = Drawing(sFolder, "source.dxf", 4, PageSetups("A3 PDF;DWG To PDF.pc3;ISO_full_bleed_A3_(297.00_x_420.00_MM)", "Draft;None;"))
        Dim sNew As String = Drawing(sFolder, "new.dxf", 4)
        Dim sOld As String = Drawing(sFolder, "old.dxf", 4, PageSetups("A3 PDF;None;"))
        Dim sListed() As String = Nothing
        ' source.dxf is open in AutoCAD but not listed. new.dxf has no page setups, and old.dxf
        ' has an A3 PDF one with device None.
        Dim dt As DataTable = RunJob({sSource}, {sNew, sOld}, Function(f) f.TabPage19,
                                     Sub(f)
                                         Dim dgv As DataGridView = f.UserDGV1_ImportPageSetup.DataGridView1
                                         ' The grid lists the open drawing's setups before Start
                                         ' Batch. Only A3 PDF is left selected, so Draft is never
                                         ' imported.
                                         sListed = dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value.ToString).ToArray
                                         dgv.ClearSelection()
                                         dgv.Rows(0).Selected = True
                                     End Sub)

        Assert.Equal({"A3 PDF", "Draft"}, sListed)
        Assert.Equal({"Imported: A3 PDF.", "Imported: A3 PDF."}, Column(dt, "Status"))
        For Each sFile As String In {sNew, sOld}
            ' CR is dropped so the patterns can use LF alone. One PLOTSETTINGS per file means
            ' old.dxf's A3 PDF was replaced, not joined by a second one. The saved groups, with
            ' codes padded to three characters, carry the source's device, media and style.
            Dim sText As String = File.ReadAllText(sFile).Replace(vbCr, "")
            Assert.Single(Text.RegularExpressions.Regex.Matches(sText, "\nPLOTSETTINGS\n"))
            Assert.Contains("\n  1\nA3 PDF\n  2\nDWG To PDF.pc3\n  4\nISO_full_bleed_A3_(297.00_x_420.00_MM)\n  7\nmonochrome.ctb\n".Replace("\n", vbLf), sText)
            ' new.dxf had no OBJECTS section, yet it gains the ACAD_PLOTSETTINGS dictionary too.
            Assert.Contains("ACAD_PLOTSETTINGS", sText)
            Assert.DoesNotContain("Draft", sText)
        Next
    End Sub

End Class
