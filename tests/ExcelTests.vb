Imports ClosedXML.Excel

''' <summary>
''' Load List from Excel (through Start Batch with the Zip action, which needs no AutoCAD) and Export
''' to Excel, with the Excel stand-in; the list's options and reports through Form1's own reader.
''' </summary>
Public Class ExcelTests

    ''' <summary>
    ''' Builds a two-sheet workbook: sheet 1 has a Drawing header and three names, the third
    ''' repeating the first in another case, and sheet 2 holds one path twice, so each duplicate
    ''' setting gives a different result.
    ''' </summary>
    Private Shared Function MakeWorkbook(ByVal sFolder As String) As String
        Dim sFile As String = Path.Combine(sFolder, "list.xlsx")
        Using oBook As New XLWorkbook
            Dim oSheet As IXLWorksheet = oBook.AddWorksheet("Names")
            oSheet.Cell("A1").Value = "Drawing"
            oSheet.Cell("A2").Value = "a.dwg"
            oSheet.Cell("A3").Value = "b.dwg"
            oSheet.Cell("A4").Value = "A.DWG"
            oSheet = oBook.AddWorksheet("Paths")
            oSheet.Cell("A1").Value = "/p/x.dwg"
            oSheet.Cell("A2").Value = "/p/x.dwg"
            oBook.SaveAs(sFile)
        End Using
        Return sFile
    End Function

    <Fact>
    Public Sub LoadListFromExcel_ReadsTheChosenWorkbookAndWritesStatusesBesideTheNames()
        Dim sFolder As String = NewFolder()
        Dim sFile As String = MakeWorkbook(sFolder)
        ' Excel is started with the workbook so the picker has a file to list; the Finally block
        ' passes the process to QuitStandIn even when an assertion fails.
        Dim oExcel As Process = StartStandIn("stubs/Excel/excel", "EXCEL", sFile)
        Try
            Using oCloser As New DialogCloser With {.Answer = DialogResult.Cancel}
                Dim frm As Batch_Plot_DWG.Form1 = ShowForm1(oCloser)

                ' The picker lists the open workbook; Cancel leaves the box empty, a pick fills it.
                oCloser.OnDialog = Function(f) False
                CallPrivate(frm, "btnLoadListfromExcel_SelectExcelFile_Click", Nothing, EventArgs.Empty)
                Assert.Equal("", frm.txtReadDataFromExcelFile.Text)
                Dim sListed As String = Nothing
                oCloser.OnDialog = Function(f)
                                       If TypeOf f IsNot Batch_Plot_DWG.frmExcelFileSelection Then Return False
                                       Dim lst As ListBox = CType(f, Batch_Plot_DWG.frmExcelFileSelection).ListBox1
                                       ' Joining with | yields sFile itself only when the picker
                                       ' listed exactly that one workbook.
                                       sListed = String.Join("|", lst.Items.Cast(Of Object))
                                       lst.SelectedIndex = 0
                                       Return True
                                   End Function
                CallPrivate(frm, "btnLoadListfromExcel_SelectExcelFile_Click", Nothing, EventArgs.Empty)
                Assert.Equal(sFile, sListed)
                Assert.Equal(sFile, frm.txtReadDataFromExcelFile.Text)

                ' a.dwg exists and b.dwg does not, so the two rows must get different statuses.
                File.WriteAllText(Path.Combine(sFolder, "a.dwg"), "0" & vbLf & "EOF")
                frm.tabFileSelection.SelectedTab = frm.tabFileSelection.TabPages.Cast(Of TabPage).First(Function(p) p.Text = "Load List from Excel")
                frm.txtReadSheetNumber.Text = "1"
                frm.txtReadLookUpColumn.Text = "A"
                ' Starting at row 2 skips the header in A1; here the column is given as a letter.
                frm.txtReadStartAtRow.Text = "2"
                frm.optUseFolderLoadList.Checked = True
                frm.txtLoadListfromExcel_UseFolder.Text = sFolder
                ' With duplicates off, A.DWG is dropped as a repeat of a.dwg despite the different
                ' case.
                frm.optDuplicatesExcelNo.Checked = True
                ' Zip over a file list runs without AutoCAD, which the start found missing.
                Dim sOut As String = NewFolder()
                frm.tabAction.SelectedTab = frm.TabPage10
                frm.txtZipFileLocation.Text = sOut
                frm.radZipFilesIndividually.Checked = True
                frm.btnStartBatch.Enabled = True
                frm.btnStartBatch.PerformClick()

                Dim dt As DataTable = CType(frm.UserDGV1_BatchResults.DataGridView1.DataSource, DataTable)
                ' The list holds the names joined to the chosen folder, in sheet order; b.dwg is
                ' kept although it is missing, and A.DWG is gone.
                Assert.Equal({Path.Combine(sFolder, "a.dwg"), Path.Combine(sFolder, "b.dwg")},
                             dt.Rows.Cast(Of DataRow).Select(Function(r) r("Path and File Name").ToString))
                Dim sZipped As String = "Zipped: " & Path.Combine(sOut, "a.zip")
                Using oBook As New XLWorkbook(sFile)
                    Dim oSheet As IXLWorksheet = oBook.Worksheet(1)
                    ' Statuses land in column B beside each name: the header row and the empty row
                    ' 5 stay blank, b.dwg gets File not found, and A.DWG gets the Zipped status of
                    ' the a.dwg row it repeats.
                    Assert.Equal({"", sZipped, "File not found.", sZipped, ""},
                                 Enumerable.Range(1, 5).Select(Function(i) oSheet.Cell(i, 2).GetString))
                End Using
                frm.Close()
            End Using
        Finally
            QuitStandIn(oExcel)
        End Try
    End Sub

    <Fact>
    Public Sub LoadListFromExcel_KeepsPathsAndDuplicatesOnRequestAndReportsWhatCantBeRead()
        ' Sheet 2 is read with the column given as a number, from row 1, and its cells are taken
        ' as full paths, so no folder is joined to them.
        Dim sFile As String = MakeWorkbook(NewFolder())
        Dim oExcel As Process = StartStandIn("stubs/Excel/excel", "EXCEL", sFile)
        Try
            Using oCloser As New DialogCloser With {.Answer = DialogResult.Cancel}
                Dim frm As Batch_Plot_DWG.Form1 = ShowForm1(oCloser)
                frm.txtReadDataFromExcelFile.Text = sFile
                frm.txtReadSheetNumber.Text = "2"
                frm.txtReadLookUpColumn.Text = "1"
                frm.txtReadStartAtRow.Text = "1"
                frm.optFileLocationInExcelLoadList.Checked = True
                frm.optDuplicatesExcelYes.Checked = True
                ' Calling the reader directly skips Start Batch; with duplicates kept, both equal
                ' paths return as two rows of one Path and File Name column.
                Dim dt As DataTable = CType(CallPrivate(frm, "ReadCellsFromExcelFile"), DataTable)
                Assert.Equal({"Path and File Name"}, dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
                Assert.Equal({"/p/x.dwg", "/p/x.dwg"}, dt.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))

                oCloser.Texts.Clear()
                ' The workbook has two sheets, so sheet 3 is not found and the reader returns
                ' Nothing.
                frm.txtReadSheetNumber.Text = "3"
                Assert.Null(CallPrivate(frm, "ReadCellsFromExcelFile"))
                frm.txtReadSheetNumber.Text = "1"
                ' Column C of sheet 1 is empty from row 1 on, so this read also returns Nothing,
                ' and its message names the column and the start row.
                frm.txtReadLookUpColumn.Text = "C"
                Assert.Null(CallPrivate(frm, "ReadCellsFromExcelFile"))
                Assert.Equal({"Specified sheet number not found! Check the Excel file and try again.",
                              "No file names found in column C from row 1! Check the Excel file and try again."}, oCloser.Texts)
                frm.Close()
            End Using
        Finally
            QuitStandIn(oExcel)
        End Try
    End Sub

    <Fact>
    Public Sub ExportToExcel_LeftClickLinksThePathsAndRightClickWritesText()
        ' Each export should add one workbook to this Documents subfolder, which the test finds by
        ' comparing the folder's files before and after the click.
        Dim sOut As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "Documents", "Excel stand-in")
        Using oCloser As New DialogCloser With {.Answer = DialogResult.Cancel}
            Dim frm As Batch_Plot_DWG.Form1 = ShowForm1(oCloser)
            frm.UserDGV_DragDrop.DataGridView1.Rows.Add("/d/a.dwg")
            frm.UserDGV_DragDrop.DataGridView1.Rows.Add("/d/b.dwg")
            For Each eButton As MouseButtons In {MouseButtons.Left, MouseButtons.Right}
                ' The folder may not exist before the first export, so the snapshot starts empty;
                ' Single below fails unless exactly one file was added.
                Dim sBefore() As String = If(Directory.Exists(sOut), Directory.GetFiles(sOut), {})
                CallPrivate(frm, "btnDragDrop_ExportToExcel_MouseUp", Nothing, New MouseEventArgs(eButton, 1, 0, 0, 0))
                Dim sNew As String = Directory.GetFiles(sOut).Except(sBefore).Single()
                Try
                    Using oBook As New XLWorkbook(sNew)
                        Dim oSheet As IXLWorksheet = oBook.Worksheet(1)
                        ' Row 1 is the header, rows 2 and 3 are the grid rows, and the blank row 4
                        ' shows that nothing more was written.
                        Assert.Equal({"Path and File Name", "/d/a.dwg", "/d/b.dwg", ""},
                                     Enumerable.Range(1, 4).Select(Function(i) oSheet.Cell(i, 1).GetString))
                        ' A left click is expected to link each path cell and a right click to
                        ' write plain text; the header is never linked.
                        Assert.Equal(eButton = MouseButtons.Left, oSheet.Cell(2, 1).HasHyperlink)
                        Assert.Equal(eButton = MouseButtons.Left, oSheet.Cell(3, 1).HasHyperlink)
                        Assert.False(oSheet.Cell(1, 1).HasHyperlink)
                    End Using
                Finally
                    ' Removing the export keeps it out of the next click's comparison.
                    File.Delete(sNew)
                End Try
            Next
            frm.Close()
        End Using
    End Sub

End Class
