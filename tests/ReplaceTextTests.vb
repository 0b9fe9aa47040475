''' <summary>
''' Replace Text through Form1 over a Drag and Drop list, with the AutoCAD stand-in started by the
''' test. A drawing's texts in file order: block TITLE's text, then model space's text, mtext and
''' attribute, then paper space's text.
''' </summary>
Public Class ReplaceTextTests

    ''' <summary>
    ''' Writes exactly five texts, sTexts(0) to sTexts(4), so fewer than five throws. Each text goes
    ''' in a code 1 group, on layers 0, NOTES, NOTES, TB and PS in turn. The attribute follows an
    ''' INSERT of TITLE whose 66 flag announces it, and it ends at SEQEND. Setting 67 to 1 puts the
    ''' last TEXT in paper space.
    ''' </summary>
    Private Shared Function MakeDrawing(ByVal sFile As String, ByVal ParamArray sTexts() As String) As String
        Dim fnText As Func(Of String, String, String) = Function(sGroups, sText) "0|TEXT|" & sGroups & "|100|AcDbText|1|" & sText & "|"
        Dim sPairs As String = "0|SECTION|2|BLOCKS|0|BLOCK|5|20|2|TITLE|70|2|" & fnText("5|25|8|0", sTexts(0)) & "0|ENDBLK|5|21|0|ENDSEC|" &
            "0|SECTION|2|ENTITIES|" & fnText("5|30|8|NOTES", sTexts(1)) & "0|MTEXT|5|31|8|NOTES|100|AcDbMText|1|" & sTexts(2) &
            "|0|INSERT|5|32|8|TB|100|AcDbBlockReference|66|1|2|TITLE|0|ATTRIB|5|33|8|TB|100|AcDbText|1|" & sTexts(3) &
            "|100|AcDbAttribute|2|REV|0|SEQEND|5|34|" & fnText("5|35|67|1|8|PS", sTexts(4)) & "0|ENDSEC|0|EOF"
        ' Each pipe-separated item becomes one line, code then value, so the texts must not hold a
        ' pipe.
        File.WriteAllText(sFile, String.Join(vbCrLf, sPairs.Split("|"c)) & vbCrLf)
        Return sFile
    End Function

    Private Shared Function Texts(ByVal sFile As String) As String()
        Dim sLines() As String = File.ReadAllLines(sFile)
        ' Returns every code 1 value in file order, reading the lines two at a time. Trim lets a
        ' code written with leading spaces still match after a save.
        Return Enumerable.Range(0, sLines.Length \ 2).Where(Function(i) sLines(2 * i).Trim = "1").Select(Function(i) sLines(2 * i + 1)).ToArray
    End Function

    ''' <summary>Runs Replace Text over the files with Start Batch; the Batch Results table.</summary>
    Private Shared Function StartBatch(ByVal frm As Batch_Plot_DWG.Form1, ByVal ParamArray sFiles() As String) As DataTable
        ' The list is cleared and refilled on each call, and TabPage21 is the Replace Text action.
        frm.tabFileSelection.SelectedTab = frm.TabPage1
        frm.UserDGV_DragDrop.DataGridView1.Rows.Clear()
        For Each sFile As String In sFiles
            frm.UserDGV_DragDrop.DataGridView1.Rows.Add(sFile)
        Next
        frm.tabAction.SelectedTab = frm.TabPage21
        frm.btnStartBatch.PerformClick()
        ' Later runs give back this same DataTable, so ticks and edits made in it before a run are
        ' what that run reads.
        Return CType(frm.UserDGV1_BatchResults.DataGridView1.DataSource, DataTable)
    End Function

    Private Shared Function Rows(ByVal dt As DataTable) As String()
        ' An empty cell gives an empty field, as in "bad.dwg|Cannot open file.|||".
        Return dt.Rows.Cast(Of DataRow).Select(Function(r) Path.GetFileName(r("Path and File Name").ToString) & "|" & r("Status").ToString & "|" &
                                                          r("Old Text").ToString & "|" & r("New Text").ToString & "|" & r("Layer Name").ToString).ToArray
    End Function

    Private Shared Sub Run(ByVal oTest As Action(Of Batch_Plot_DWG.Form1, String), ByVal ParamArray sMessages() As String)
        Dim sFolder As String = NewFolder()
        Dim oAcad As Process = StartStandIn("stubs/AutoCAD/acad", "acad")
        Try
            Using oCloser As New DialogCloser With {.Answer = DialogResult.Cancel}
                Dim frm As Batch_Plot_DWG.Form1 = ShowForm1(oCloser)
                oCloser.Texts.Clear()
                oTest(frm, sFolder)
                Assert.Equal(sMessages, oCloser.Texts)
                frm.Close()
            End Using
        Finally
            QuitStandIn(oAcad)
        End Try
    End Sub

    <Fact>
    Public Sub ReplaceText_PreviewListsEachMatchAndReplaceChangesTheTickedRowsWithTheirNewText()
        Run(Sub(frm, sFolder)
                Dim sA As String = MakeDrawing(Path.Combine(sFolder, "a.dxf"), "FLOOR TITLE", "FLOOR PLAN", "Ground floor\Pfloor plan", "REV A FLOOR", "SCALE 1:50")
                Dim sB As String = MakeDrawing(Path.Combine(sFolder, "b.dwg"), "title", "FLOORPLAN", "FLOOR 2", "REV B", "floor")
                Dim sBefore As String = File.ReadAllText(sA) & File.ReadAllText(sB)
                frm.txtFindText.Text = "floor"
                frm.txtReplaceText.Text = "Level"
                ' With Replace not chosen, the run only lists matches and leaves the files alone.
                ' Matching ignores case and needs no whole word, so FLOORPLAN becomes LevelPLAN
                ' and both floors around the mtext's \P are replaced. a.dxf's block text is listed
                ' after its model space rows, and texts with no match get no row.
                Dim dt As DataTable = StartBatch(frm, sA, sB)
                Assert.Equal({"a.dxf|Text found|FLOOR PLAN|Level PLAN|NOTES", "a.dxf|Text found|Ground floor\Pfloor plan|Ground Level\PLevel plan|NOTES",
                              "a.dxf|Text found|REV A FLOOR|REV A Level|TB", "a.dxf|Text found|FLOOR TITLE|Level TITLE|0",
                              "b.dwg|Text found|FLOORPLAN|LevelPLAN|NOTES", "b.dwg|Text found|FLOOR 2|Level 2|NOTES", "b.dwg|Text found|floor|Level|PS"}, Rows(dt))
                Assert.Equal(sBefore, File.ReadAllText(sA) & File.ReadAllText(sB))

                frm.btnReplace_Text__NoneSelect.PerformClick()
                Assert.All(dt.Rows.Cast(Of DataRow), Sub(r) Assert.False(CBool(r("Sel."))))
                frm.btnReplace_Text__Select.PerformClick()
                Assert.All(dt.Rows.Cast(Of DataRow), Sub(r) Assert.True(CBool(r("Sel."))))
                ' Row 5 is b.dwg's FLOOR 2 and is unticked, so it stays in the file and reads No
                ' change. Row 6's edited New Text is written as typed.
                dt.Rows(5)("Sel.") = False
                dt.Rows(6)("New Text") = "Level 0"
                frm.radReplace_Text__Replace.Checked = True
                Assert.Same(dt, StartBatch(frm, sA, sB))
                Assert.Equal("No change", dt.Rows(5)("Status"))
                Assert.Equal("Replaced", dt.Rows(6)("Status"))
                ' Applying sets the mode back to Preview.
                Assert.True(frm.radReplace_Text__Preview.Checked)
                Assert.Equal({"Level TITLE", "Level PLAN", "Ground Level\PLevel plan", "REV A Level", "SCALE 1:50"}, Texts(sA))
                Assert.Equal({"title", "LevelPLAN", "FLOOR 2", "REV B", "Level 0"}, Texts(sB))
            End Sub)
    End Sub

    <Fact>
    Public Sub ReplaceText_CaseSensitiveWholeWordReplacesOnlyExactWordsInTheCheckedPlaces()
        Run(Sub(frm, sFolder)
                Dim sA As String = MakeDrawing(Path.Combine(sFolder, "a.dxf"), "FLOOR TITLE", "FLOOR-1 PLAN", "Ground floor", "REV A FLOOR", "FLOORS")
                frm.txtFindText.Text = "FLOOR"
                frm.txtReplaceText.Text = "LEVEL"
                frm.chkCaseSensitive.Checked = True
                frm.chkWholeWord.Checked = True
                frm.chkAttributesModelSpace.Checked = False
                frm.radReplace_Text__Replace.Checked = True
                Dim dt As DataTable = StartBatch(frm, sA)
                ' With case and whole word on, FLOOR-1 matches because the hyphen ends the word,
                ' while Ground floor and FLOORS do not. REV A FLOOR is skipped because model space
                ' attributes are off. Replace mode lists and writes in a single run.
                Assert.Equal({"a.dxf|Replaced|FLOOR-1 PLAN|LEVEL-1 PLAN|NOTES", "a.dxf|Replaced|FLOOR TITLE|LEVEL TITLE|0"}, Rows(dt))
                Assert.Equal({"LEVEL TITLE", "LEVEL-1 PLAN", "Ground floor", "REV A FLOOR", "FLOORS"}, Texts(sA))
            End Sub)
    End Sub

    <Fact>
    Public Sub ReplaceText_AFileThatCantBeOpenedIsReportedAndAnEmptyFindTextFindsEveryText()
        Run(Sub(frm, sFolder)
                Dim sBad As String = Path.Combine(sFolder, "bad.dwg")
                File.WriteAllText(sBad, "AC1015" & vbLf & "binary")
                Dim sA As String = MakeDrawing(Path.Combine(sFolder, "a.dxf"), "t1", "t2", "t3", "t4", "t5")
                frm.txtFindText.Text = ""
                frm.txtReplaceText.Text = "X"
                frm.chkTextBlockDefinitions.Checked = False
                ' A file with a version tag but no DXF body reads Cannot open file., and a missing
                ' one reads File not found.; each gets one row with empty text cells. An empty
                ' find text matches every text, and each New Text is the whole replacement. The
                ' exception is t1, which is dropped because block definitions are off.
                Dim dt As DataTable = StartBatch(frm, sBad, Path.Combine(sFolder, "none.dwg"), sA)
                Assert.Equal({"bad.dwg|Cannot open file.|||", "none.dwg|File not found.|||", "a.dxf|Text found|t2|X|NOTES",
                              "a.dxf|Text found|t3|X|NOTES", "a.dxf|Text found|t4|X|TB", "a.dxf|Text found|t5|X|PS"}, Rows(dt))
            End Sub)
    End Sub

    <Fact>
    Public Sub ReplaceText_ApplyingLeavesTheRowsOfAFileThatNoLongerOpensOutOfTheDrawingOpenedBefore()
        Run(Sub(frm, sFolder)
                Dim sA As String = MakeDrawing(Path.Combine(sFolder, "a.dxf"), "t", "FLOOR", "x", "y", "p")
                Dim sB As String = MakeDrawing(Path.Combine(sFolder, "b.dxf"), "t", "x", "FLOOR", "FLOOR", "p")
                frm.txtFindText.Text = "FLOOR"
                frm.txtReplaceText.Text = "LEVEL"
                Dim dt As DataTable = StartBatch(frm, sA, sB)
                ' b.dxf turns unreadable between preview and apply, and its two rows then report
                ' Cannot open file without the period.
                File.WriteAllText(sB, "AC1015" & vbLf & "binary")
                frm.radReplace_Text__Replace.Checked = True
                StartBatch(frm, sA, sB)
                Assert.Equal({"Replaced", "Cannot open file", "Cannot open file"}, dt.Rows.Cast(Of DataRow).Select(Function(r) r("Status").ToString))
                ' a.dxf's mtext and attribute share handles 31 and 33 with b.dxf's matched rows,
                ' yet they stay x and y, so b.dxf's rows never reach a.dxf.
                Assert.Equal({"t", "LEVEL", "x", "y", "p"}, Texts(sA))
            End Sub)
    End Sub

    <Fact>
    Public Sub ReplaceText_PairsFromAWorkbookThatIsntOpenStopWithTheFormAndAutoCADsVariablesBack()
        Run(Sub(frm, sFolder)
                ' No workbook is created and Excel is not running, so the only dialog is the one
                ' Run expects.
                frm.radReplace_Text__Multiple_Pairs.Checked = True
                frm.txtReplace_Text__Select_Source_ExcelFile.Text = Path.Combine(sFolder, "pairs.xlsx")
                frm.txtReplace_Text__FindTextColumn.Text = "B"
                frm.txtReplace_Text__ReplaceTextColumn.Text = "C"
                StartBatch(frm, MakeDrawing(Path.Combine(sFolder, "a.dxf"), "t", "FLOOR", "x", "y", "p"))
                ' After that message, Start Batch is enabled again, the cursor is back to default
                ' and the batch's AcadFileDiaVar reads 1.
                Assert.True(frm.btnStartBatch.Enabled)
                Assert.Equal(Cursors.Default, frm.Cursor)
                Assert.Equal(1, Batch(frm).AcadFileDiaVar)
            End Sub, "Excel is not running! Open an Excel file and try again.")
    End Sub

    <Fact>
    Public Sub ReplaceText_MultiplePairsComeFromTheChosenWorkbooksColumnsAndApplyInTurn()
        Run(Sub(frm, sFolder)
                Dim sA As String = MakeDrawing(Path.Combine(sFolder, "a.dxf"), "t", "FLOOR 1", "floor", "REV A", "p")
                Dim sBook As String = Path.Combine(sFolder, "pairs.xlsx")
                Using oBook As New ClosedXML.Excel.XLWorkbook
                    Dim oSheet As ClosedXML.Excel.IXLWorksheet = oBook.AddWorksheet("Pairs")
                    oSheet.Cell("B2").Value = "floor"
                    oSheet.Cell("C2").Value = "Level"
                    oSheet.Cell("B3").Value = "Level 1"
                    oSheet.Cell("C3").Value = "L1"
                    oSheet.Cell("B4").Value = "REV"
                    oSheet.Cell("C4").Value = "Rev."
                    oBook.SaveAs(sBook)
                End Using
                Dim oExcel As Process = StartStandIn("stubs/Excel/excel", "EXCEL", sBook)
                Try
                    frm.radReplace_Text__Multiple_Pairs.Checked = True
                    frm.txtReplace_Text__Select_Source_ExcelFile.Text = sBook
                    frm.txtReplace_Text__FindTextColumn.Text = "B"
                    frm.txtReplace_Text__ReplaceTextColumn.Text = "C"
                    frm.txtReplace_Text__StartAtRow.Text = "2"
                    ' Pairs apply in sheet order, each to what the earlier ones left, ignoring
                    ' case: FLOOR 1 becomes Level 1, then L1 by the next pair. REV A's row is the
                    ' attribute on TB.
                    Assert.Equal({"a.dxf|Text found|FLOOR 1|L1|NOTES", "a.dxf|Text found|floor|Level|NOTES", "a.dxf|Text found|REV A|Rev. A|TB"},
                                 Rows(StartBatch(frm, sA)))
                Finally
                    QuitStandIn(oExcel)
                End Try
            End Sub)
    End Sub

End Class
