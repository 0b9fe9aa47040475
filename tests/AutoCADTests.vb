''' <summary>
''' The AutoCAD connection, the per-drawing loop, the file sources and List Block Definitions,
''' through Form1 and clsBatch with the AutoCAD stand-in, started here as a user does with
''' stubs/AutoCAD/acad. Run inside a PID namespace of its own (see the notes on the stand-in).
''' </summary>
Public Class AutoCADTests

    ' Tiny ASCII DXF drawings, groups separated by "|": A has DOOR (a line), NEST (a reference
    ' to DOOR), EMPTY and the xref XR, with NEST inserted in model space; B has TITLE (a text).
    Private Const DXF_A As String = "0|SECTION|2|BLOCKS|0|BLOCK|2|*Model_Space|70|0|0|ENDBLK|" &
        "0|BLOCK|2|DOOR|70|0|0|LINE|5|A1|8|WALL|0|ENDBLK|0|BLOCK|2|NEST|70|0|0|INSERT|5|A2|8|0|2|DOOR|0|ENDBLK|" &
        "0|BLOCK|2|EMPTY|70|0|0|ENDBLK|0|BLOCK|2|XR|70|4|1|x.dwg|0|ENDBLK|0|ENDSEC|" &
        "0|SECTION|2|ENTITIES|0|INSERT|5|B1|8|0|2|NEST|0|ENDSEC|0|EOF"
    Private Const DXF_B As String = "0|SECTION|2|BLOCKS|0|BLOCK|2|TITLE|70|0|0|TEXT|5|C1|8|0|1|T|0|ENDBLK|0|ENDSEC|0|EOF"

    ''' <summary>
    ''' Puts each group code and each value of the "|"-separated string on its own line and ends the
    ''' file with a line feed after EOF. The folder is created first, so a name with a subfolder
    ''' such as sub/t.dwt works. The values therefore cannot contain "|".
    ''' </summary>
    Private Shared Function WriteDrawing(ByVal sFolder As String, ByVal sName As String, ByVal sDxf As String) As String
        Dim sFile As String = Path.Combine(sFolder, sName)
        Directory.CreateDirectory(Path.GetDirectoryName(sFile))
        File.WriteAllText(sFile, sDxf.Replace("|", vbLf) & vbLf)
        Return sFile
    End Function

    ''' <summary>
    ''' Reads Form1's non-public m_cBatch property by reflection. If that property is renamed,
    ''' GetProperty returns Nothing and every caller fails with a NullReferenceException rather than
    ''' a clear message.
    ''' </summary>
    Private Shared Function Batch(ByVal frm As Batch_Plot_DWG.Form1) As Batch_Plot_DWG.clsBatch
        Return CType(frm.GetType.GetProperty("m_cBatch", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(frm), Batch_Plot_DWG.clsBatch)
    End Function

    ''' <summary>The Batch Results rows, each as its non-empty cells joined by "|".</summary>
    Private Shared Function Results(ByVal frm As Batch_Plot_DWG.Form1) As String()
        ' Empty strings, including those of DBNull cells, are dropped before joining, so each row
        ' compares by its filled cells only. For example, the missing file's row is just its path
        ' and "File not found."
        Return CType(frm.UserDGV1_BatchResults.DataGridView1.DataSource, DataTable).Rows.Cast(Of DataRow).
            Select(Function(r) String.Join("|", r.ItemArray.Select(Function(o) o.ToString).Where(Function(s) s <> ""))).ToArray
    End Function

    <Fact>
    Public Sub Start_AsksWithNoOrSeveralAcadAndConnectsToOne()
        ' With no acad process running yet, Form1 asks for AutoCAD, and answering Cancel leaves
        ' Start Batch disabled.
        Using oCloser As New DialogCloser With {.Answer = DialogResult.Cancel}
            Dim frm As Batch_Plot_DWG.Form1 = ShowForm1(oCloser)
            Assert.Contains("Please start AutoCAD 2009 then click OK!", oCloser.Texts)
            Assert.False(frm.btnStartBatch.Enabled)
            frm.Close()
        End Using
        ' The first session opens a drawing and the second opens none; with both running, Form1
        ' will not choose between them.
        Dim oAcad1 As Process = StartStandIn("stubs/AutoCAD/acad", "acad", WriteDrawing(NewFolder(), "a.dxf", DXF_A))
        Dim oAcad2 As Process = StartStandIn("stubs/AutoCAD/acad", "acad")
        Try
            Using oCloser As New DialogCloser With {.Answer = DialogResult.Cancel}
                Dim frm As Batch_Plot_DWG.Form1 = ShowForm1(oCloser)
                Assert.Contains(oCloser.Texts, Function(s) s.StartsWith("You have multiple AutoCAD sessions open!"))
                Assert.False(frm.btnStartBatch.Enabled)
                frm.Close()

                ' Quitting the second session leaves exactly one, so the next Form1 connects
                ' without any AutoCAD prompt and fills its plot device and plot style lists from
                ' it.
                QuitStandIn(oAcad2)
                oCloser.Texts.Clear()
                frm = ShowForm1(oCloser)
                Assert.DoesNotContain(oCloser.Texts, Function(s) s.Contains("AutoCAD"))
                Assert.True(frm.btnStartBatch.Enabled)
                Assert.Contains("DWG To PDF.pc3", frm.lstPlotDevices.Items.Cast(Of String))
                Assert.Contains("acad.ctb", frm.lstCTB_PlotStyleTable.Items.Cast(Of String))
                Assert.Contains("acad.stb", frm.lstSTB_PlotStyleTable.Items.Cast(Of String))
                frm.Close()
            End Using
        Finally
            ' Both are quit even when an assertion fails, since a leftover acad would turn later
            ' tests into the several-sessions case.
            QuitStandIn(oAcad1)
            QuitStandIn(oAcad2)
        End Try
    End Sub

    <Fact>
    Public Sub ListBlockDefinitions_GoesOnPastAMissingFileClosesWhatItOpenedAndStopsOnCancel()
        Dim sFolder As String = NewFolder()
        Dim sA As String = WriteDrawing(sFolder, "a.dxf", DXF_A)
        Dim sB As String = WriteDrawing(sFolder, "b.dxf", DXF_B)
        Dim sMissing As String = Path.Combine(sFolder, "missing.dxf")
        Dim oAcad As Process = StartStandIn("stubs/AutoCAD/acad", "acad", sA)
        Try
            Using oCloser As New DialogCloser With {.Answer = DialogResult.Cancel}
                Dim frm As Batch_Plot_DWG.Form1 = ShowForm1(oCloser)
                frm.tabAction.SelectedTab = frm.TabPage13
                frm.tabFileSelection.SelectedTab = frm.TabPage1
                ' The Status column follows the drop order b, missing, a, while the missing file's
                ' result row comes after the rows of both drawings.
                frm.UserDGV_DragDrop.AddDroppedFiles({sB, sMissing, sA})
                frm.UserDGV_DragDrop.DataGridView1.DrawToBitmap(New Bitmap(300, 100), New Rectangle(0, 0, 300, 100))
                frm.btnStartBatch.PerformClick()
                Assert.Equal({"Done.", "File not found.", "Done."}, Statuses(frm))
                ' XR is absent because Include Xref is off. Each row holds drawing, block, entity
                ' count and the xref flag, so EMPTY shows 0.
                Assert.Equal({sB & "|TITLE|1|No", sA & "|DOOR|1|No", sA & "|NEST|1|No", sA & "|EMPTY|0|No", sMissing & "|File not found."}, Results(frm))
                ' Only a.dxf, which acad had open before the batch, stays open; b.dxf was opened
                ' by the job and closed again.
                Assert.Equal({sA}, Batch(frm).GetAllOpenDocumentFullNames.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))

                ' Clicking Exit on the first progress message stops the run after the first file.
                ' That file's status is Done, the other two stay Pending, and the button's caption
                ' returns to Exit.
                AddHandler Batch(frm).clsAcadLateBind_ClassMessage, Sub(s) If s.StartsWith("Processing 1 of") Then frm.btnExit.PerformClick()
                frm.btnStartBatch.PerformClick()
                Assert.Equal({"Done.", "Pending.", "Pending."}, Statuses(frm))
                Assert.Equal("Exit", frm.btnExit.Text)
                frm.Close()
            End Using
        Finally
            QuitStandIn(oAcad)
        End Try
    End Sub

    <Fact>
    Public Sub ListBlockDefinitions_ListsXrefsAndEntitiesAndDeletesAnEmptyDefinitionOnYes()
        Dim sFolder As String = NewFolder()
        Dim sB As String = WriteDrawing(sFolder, "b.dxf", DXF_B)
        Dim sA As String = WriteDrawing(sFolder, "a.dxf", DXF_A)
        ' acad opens b.dxf and then a.dxf, and with the TabPage5 source only a.dxf, the last one
        ' opened, is processed.
        Dim oAcad As Process = StartStandIn("stubs/AutoCAD/acad", "acad", sB, sA)
        Try
            Using oCloser As New DialogCloser With {.Answer = DialogResult.No}
                Dim frm As Batch_Plot_DWG.Form1 = ShowForm1(oCloser)
                frm.tabAction.SelectedTab = frm.TabPage13
                frm.tabFileSelection.SelectedTab = frm.TabPage5
                frm.chkListBlockDefinitions_IncludeXref.Checked = True
                frm.chkListBlockDefinitions_ListEntitiesPropertiesInsideBlocks.Checked = True
                frm.chkListBlockDefinitions_DetectEmptyBlockDefinition.Checked = True
                oCloser.Texts.Clear()
                frm.btnStartBatch.PerformClick()
                ' With the three options on, XR appears with 0 entities and Yes. Each block's
                ' entity rows follow it: drawing, block, entity type, layer and handle, plus the
                ' referenced block for a block reference.
                Assert.Equal({sA & "|DOOR|1|No", sA & "|DOOR|AcDbLine|WALL|A1",
                              sA & "|NEST|1|No", sA & "|NEST|AcDbBlockReference|0|A2|DOOR",
                              sA & "|EMPTY|0|No", sA & "|XR|0|Yes"}, Results(frm))
                ' Answering No to the single empty-definition prompt leaves EMPTY in the file.
                Assert.Equal({"The block definition ""EMPTY"" in a.dxf is empty." & vbCrLf & "Delete it?"}, oCloser.Texts)
                Assert.Contains("EMPTY", File.ReadAllText(sA))

                oCloser.Answer = DialogResult.Yes
                frm.btnStartBatch.PerformClick()
                ' With Yes the job saves a.dxf without EMPTY, while NEST, which references DOOR,
                ' stays.
                Assert.Contains(sA & "|Deleted.|EMPTY|0|No", Results(frm))
                Assert.DoesNotContain("EMPTY", File.ReadAllText(sA))
                Assert.Contains("NEST", File.ReadAllText(sA))

                frm.tabFileSelection.SelectedTab = frm.TabPage4
                ' With the TabPage4 source both open drawings are processed, and Close All Files
                ' leaves none open. No prompt appears because EMPTY is already gone.
                frm.chkCloseAllFiles.Checked = True
                oCloser.Texts.Clear()
                frm.btnStartBatch.PerformClick()
                Assert.Equal({sB & "|TITLE|1|No", sB & "|TITLE|AcDbText|0|C1", sA & "|DOOR|1|No"}, Results(frm).Take(3))
                Assert.Empty(oCloser.Texts)
                Assert.Equal(0, Batch(frm).GetAllOpenDocumentFullNames.Rows.Count)
                frm.Close()
            End Using
        Finally
            QuitStandIn(oAcad)
        End Try
    End Sub

    <Fact>
    Public Sub SearchFolders_FindsDrawingsInTheFolderAndWithSubfoldersBelowIt()
        Dim sFolder As String = NewFolder()
        Dim sA As String = WriteDrawing(sFolder, "a.dxf", DXF_B)
        Dim sT As String = WriteDrawing(sFolder, Path.Combine("sub", "t.dwt"), DXF_B)
        File.WriteAllText(Path.Combine(sFolder, "n.txt"), "")
        Using oCloser As New DialogCloser With {.Answer = DialogResult.Cancel}
            Dim frm As Batch_Plot_DWG.Form1 = ShowForm1(oCloser)
            frm.btnExit.Text = "Cancel"
            For Each bSub As Boolean In {False, True}
                frm.chkUseSubFolders.Checked = bSub
                ' The found paths come back through oArgs(2), since Invoke copies ByRef arguments
                ' back into the array; that array starts with one Nothing entry.
                Dim oArgs() As Object = {sFolder & Path.DirectorySeparatorChar, New String() {"*.dwg", "*.dxf", "*.dwt"}, New String() {Nothing}}
                frm.GetType.GetMethod("RecursiveSearch", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(frm, oArgs)
                ' n.txt matches none of the patterns, and sub/t.dwt is found only with Use
                ' Subfolders checked. The leading Nothing entry is kept in both cases.
                Assert.Equal(If(bSub, {Nothing, sA, sT}, {Nothing, sA}), CType(oArgs(2), String()))
            Next
            frm.Close()
        End Using
    End Sub

End Class
