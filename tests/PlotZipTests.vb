Imports Ionic.Zip

''' <summary>
''' Plot / Export and Zip through Form1 and clsBatch with the AutoCAD stand-in: the stand-in's plot
''' records (in its device folders or the plotted files) hold what the program gave it.
''' </summary>
Public Class PlotZipTests

    Private Const PLOTTER As String = "Large Format Plotter 36in.pc3"

    ''' <summary>A drawing (ASCII DXF) with extents dWidth x dHeight, the text "MODEL name" in model
    ''' space and "SHEET name" on its layout Layout1, and an xref block for each path given.</summary>
    Private Shared Function MakeDrawing(ByVal sFolder As String, ByVal sName As String, ByVal iWidth As Integer, ByVal iHeight As Integer,
                                        ByVal ParamArray sXrefs() As String) As String
        ' Each xref path becomes a BLOCK with flag 70 = 4, the DXF mark of an external reference,
        ' and the path in group 1; the index in handles 3i and 4i keeps the blocks distinct.
        Dim sXrefBlocks As String = String.Concat(sXrefs.Select(Function(s, i) "0|BLOCK|5|3" & i & "|2|XREF" & i & "|70|4|1|" & s & "|0|ENDBLK|5|4" & i & "|"))
        ' The DXF is written as code|value pairs and the bars are turned into CRLF on saving, so
        ' no name or path may contain |. Extents run from 0,0 to iWidth x iHeight, and the second
        ' TEXT has group 67 = 1, which puts it in paper space, the Layout1 layout tied to
        ' *Paper_Space (1B).
        Dim sDxf As String = "0|SECTION|2|HEADER|9|$ACADVER|1|AC1015|9|$HANDSEED|5|100|9|$TILEMODE|70|1|9|$EXTMIN|10|0|20|0|30|0|9|$EXTMAX|10|" &
            iWidth & "|20|" & iHeight & "|30|0|0|ENDSEC|0|SECTION|2|TABLES|0|TABLE|2|BLOCK_RECORD|0|BLOCK_RECORD|5|1A|2|*Model_Space|" &
            "0|BLOCK_RECORD|5|1B|2|*Paper_Space|0|ENDTAB|0|ENDSEC|0|SECTION|2|BLOCKS|" & sXrefBlocks & "0|ENDSEC|0|SECTION|2|ENTITIES|" &
            "0|TEXT|5|50|8|0|10|1|20|1|30|0|40|1|1|MODEL " & sName & "|0|TEXT|5|51|67|1|8|0|10|1|20|1|30|0|40|1|1|SHEET " & sName & "|0|ENDSEC|" &
            "0|SECTION|2|OBJECTS|0|LAYOUT|5|60|100|AcDbPlotSettings|1||2|None|4||100|AcDbLayout|1|Model|71|0|330|1A|" &
            "0|LAYOUT|5|61|100|AcDbPlotSettings|1||2|None|4||100|AcDbLayout|1|Layout1|71|1|330|1B|0|ENDSEC|0|EOF"
        Dim sPath As String = Path.Combine(sFolder, sName)
        File.WriteAllText(sPath, sDxf.Replace("|", vbCrLf))
        Return sPath
    End Function

    ''' <summary>The plot records of the drawing in the device's folder (removed once read).</summary>
    Private Shared Function TakeRecords(ByVal sDevice As String, ByVal sDrawing As String) As List(Of String)
        ' Records come from the device's folder under the temp path; every file whose text names
        ' this drawing on a Drawing: line is taken, ordered by file name.
        Dim sFolder As String = Path.Combine(Path.GetTempPath, "acad-stand-in", "Plots", sDevice)
        Dim sFiles As List(Of String) = Directory.GetFiles(sFolder).Where(Function(f) File.ReadAllText(f).Contains("Drawing: " & sDrawing & vbLf)).OrderBy(Function(f) f).ToList
        Dim sRecords As List(Of String) = sFiles.Select(Function(f) File.ReadAllText(f)).ToList
        ' The records are deleted once read, so a later call in the same test sees only plots made
        ' since then.
        sFiles.ForEach(AddressOf File.Delete)
        Return sRecords
    End Function

    Private Shared Sub AddDrawings(ByVal frm As Batch_Plot_DWG.Form1, ByVal ParamArray sPaths() As String)
        ' The grid is cleared first, so each call replaces the list instead of adding to it.
        frm.UserDGV_DragDrop.DataGridView1.Rows.Clear()
        For Each sPath As String In sPaths
            frm.UserDGV_DragDrop.DataGridView1.Rows.Add(sPath)
        Next
    End Sub

    <Fact>
    Public Sub Plot_RecordsHoldTheChosenSettingsStampAndCopies_AndETransmitZipsTheXrefs()
        Dim sFolder As String = NewFolder()
        Directory.CreateDirectory(Path.Combine(sFolder, "xrefs"))
        MakeDrawing(Path.Combine(sFolder, "xrefs"), "part.dxf", 10, 10)
        ' house.dxf references one existing xref by a relative path and one, gone.dwg, that does
        ' not exist.
        Dim sDrawing As String = MakeDrawing(sFolder, "house.dxf", 100, 50, "xrefs\part.dxf", "gone.dwg")
        Dim oAcad As Process = StartStandIn("stubs/AutoCAD/acad", "acad")
        Try
            Using oCloser As New DialogCloser With {.Answer = DialogResult.Yes}
                Dim frm As Batch_Plot_DWG.Form1 = ShowForm1(oCloser)
                AddDrawings(frm, sDrawing)
                frm.lstPlotDevices.Text = PLOTTER
                frm.lstMediaSizes.Text = "ARCH D (24.00 x 36.00 Inches)"
                frm.lstPlotArea.Text = "Limits"
                frm.rad0Degrees.Checked = True
                frm.lstCTB_PlotStyleTable.Text = "monochrome.ctb"
                frm.txtNumberCopies.Text = "2"
                ' With the ARCH D inch media, 25.4 and 50.8 are expected to reach the records as 1
                ' and 2, at 25.4 to the inch.
                frm.txtPlotOffset_X.Text = "25.4"
                frm.txtPlotOffset_Y.Text = "50.8"
                frm.cboPlotStamp.Text = "RELEASED FOR APPROVAL"
                frm.Option25.Checked = True
                frm.chkeTransmit.Checked = True
                frm.btnStartBatch.PerformClick()

                Dim sZip As String = Path.Combine(sFolder, "house.zip")
                ' One status sums up the drawing: the eTransmit zip beside it, the missing xref by
                ' name, and both layouts plotted.
                Assert.Equal({"eTransmit: " & sZip & " (not found: gone.dwg). Plotted: Model, Layout1."}, Statuses(frm))
                Using oZip As ZipFile = ZipFile.Read(sZip)
                    ' The zip holds the drawing and the found xref by file name only; gone.dwg is
                    ' left out.
                    Assert.Equal({"house.dxf", "part.dxf"}, oZip.EntryFileNames.OrderBy(Function(s) s))
                End Using
                Dim sRecords As List(Of String) = TakeRecords(PLOTTER, sDrawing)
                ' There is one record per layout; the two copies are a setting inside each record,
                ' not two records.
                Assert.Equal(2, sRecords.Count)
                For Each sRecord As String In sRecords
                    ' Spaces in the media name become underscores in the record, and the plot
                    ' stamp text appears as an indented line.
                    For Each sLine As String In {"Device: " & PLOTTER, "Media: ARCH_D_(24.00_x_36.00_Inches)", "Plot type: Limits", "Rotation: 0 degrees",
                                                 "Plot style table: monochrome.ctb", "Scale: to fit", "Plot offset: 1, 2", "Copies: 2", "  RELEASED FOR APPROVAL"}
                        Assert.Contains(sLine & vbLf, sRecord)
                    Next
                Next
                Assert.Contains("Layout: Model" & vbLf, sRecords(0))
                Assert.Contains("  MODEL house.dxf" & vbLf, sRecords(0))
                Assert.Contains("Layout: Layout1" & vbLf, sRecords(1))
                Assert.Contains("  SHEET house.dxf" & vbLf, sRecords(1))
                ' The stamp goes only into the plot; the drawing file on disk must not contain it.
                Assert.DoesNotContain("RELEASED", File.ReadAllText(sDrawing))
                frm.Close()
            End Using
        Finally
            QuitStandIn(oAcad)
        End Try
    End Sub

    <Fact>
    Public Sub Plot_AutoSelectTurnsToTheExtents_ConfirmSkipsOnNo_AndPlotFilesGoTogetherAfterTheLast()
        Dim sFolder As String = NewFolder()
        Dim sWide As String = MakeDrawing(sFolder, "wide.dxf", 100, 50)
        Dim sTall As String = MakeDrawing(sFolder, "tall.dxf", 50, 100)
        Dim oAcad As Process = StartStandIn("stubs/AutoCAD/acad", "acad")
        Try
            Using oCloser As New DialogCloser With {.Answer = DialogResult.Yes}
                Dim frm As Batch_Plot_DWG.Form1 = ShowForm1(oCloser)
                AddDrawings(frm, sWide, sTall)
                frm.lstPlotDevices.Text = PLOTTER
                ' The A1 sheet is taller than it is wide, so the 100 x 50 drawing is expected to
                ' turn 90 degrees and the 50 x 100 one to stay at 0.
                frm.lstMediaSizes.Text = "ISO A1 (594.00 x 841.00 MM)"
                ' Only X is set; the empty Y shows up as 0, and with millimetre media the 10 is
                ' expected to appear unchanged.
                frm.txtPlotOffset_X.Text = "10"
                frm.chkConfirmEachPlot.Checked = True
                frm.chkUse_Spooler.Checked = True
                oCloser.Texts.Clear()
                frm.btnStartBatch.PerformClick()

                ' With confirmation on, one question is asked per drawing, and it names only the
                ' Model layout.
                Assert.Equal({"Plot Model of wide.dxf?", "Plot Model of tall.dxf?"}, oCloser.Texts)
                ' With the spooler on, each drawing reports its plot file as sent after the last
                ' drawing, and wide.plt no longer exists in the Spool folder afterwards.
                Dim sSpool As String = Path.Combine(Path.GetTempPath, "acad-stand-in", "Spool")
                Assert.Equal({"Plot files, sent after the last drawing: " & Path.Combine(sSpool, "wide.plt") & ".",
                              "Plot files, sent after the last drawing: " & Path.Combine(sSpool, "tall.plt") & "."}, Statuses(frm))
                Assert.False(File.Exists(Path.Combine(sSpool, "wide.plt")))
                Dim sWideRecord As String = TakeRecords(PLOTTER, sWide).Single
                Assert.Contains("Rotation: 90 degrees" & vbLf, sWideRecord)
                Assert.Contains("Plot offset: 10, 0" & vbLf, sWideRecord)
                Assert.Contains("Rotation: 0 degrees" & vbLf, TakeRecords(PLOTTER, sTall).Single)

                ' Answering No skips every plot: each status names Model as skipped, and no new
                ' record appears, since TakeRecords already removed the earlier ones.
                oCloser.Answer = DialogResult.No
                frm.chkUse_Spooler.Checked = False
                frm.btnStartBatch.PerformClick()
                Assert.Equal({"Plotted: none. Skipped: Model.", "Plotted: none. Skipped: Model."}, Statuses(frm))
                Assert.Empty(TakeRecords(PLOTTER, sWide))

                oCloser.Texts.Clear()
                ' A copies value that is not a number stops the batch with a single message giving
                ' the allowed range.
                frm.txtNumberCopies.Text = "many"
                frm.btnStartBatch.PerformClick()
                Assert.Equal({"Please enter a number of copies from 1 to 32767 in the 'Number of Copies' box!"}, oCloser.Texts)
                frm.Close()
            End Using
        Finally
            QuitStandIn(oAcad)
        End Try
    End Sub

    <Fact>
    Public Sub Export_PdfToAFolderPerLayout_WmfBesideTheDrawing_AndADxfCopy()
        Dim sFolder As String = NewFolder()
        Dim sOut As String = NewFolder()
        Dim sA As String = MakeDrawing(sFolder, "a.dxf", 100, 50)
        Dim sB As String = MakeDrawing(sFolder, "b.dxf", 100, 50)
        Dim oAcad As Process = StartStandIn("stubs/AutoCAD/acad", "acad")
        Try
            Using oCloser As New DialogCloser With {.Answer = DialogResult.OK}
                Dim frm As Batch_Plot_DWG.Form1 = ShowForm1(oCloser)
                AddDrawings(frm, sA, sB)
                frm.lstPlotDevices.Text = "DWG To PDF.pc3"
                ' Choosing DWG To PDF is expected to tick chkExport by itself.
                Assert.True(frm.chkExport.Checked)
                frm.lstMediaSizes.Text = "ISO full bleed A3 (297.00 x 420.00 MM)"
                frm.radUseFolderForExport.Checked = True
                frm.txtExportedFileLocation.Text = sOut
                frm.Option25.Checked = True
                frm.btnStartBatch.PerformClick()

                ' Exporting to a folder names each file drawing-layout.pdf, one per layout, and
                ' the status lists them in the order Model, then Layout1.
                Dim sPdf As String = Path.Combine(sOut, "a-Layout1.pdf")
                Assert.Equal("Exported: " & Path.Combine(sOut, "a-Model.pdf") & ", " & sPdf & ".", Statuses(frm)(0))
                Assert.Equal({"a-Layout1.pdf", "a-Model.pdf", "b-Layout1.pdf", "b-Model.pdf"}, Directory.GetFiles(sOut).Select(AddressOf Path.GetFileName).OrderBy(Function(s) s))
                ' The PDF file holds the plot record itself, with the device line directly
                ' followed by the media line.
                Assert.Contains("Device: DWG To PDF.pc3" & vbLf & "Media: ISO_full_bleed_A3_(297.00_x_420.00_MM)" & vbLf, File.ReadAllText(sPdf))
                Assert.Contains("  SHEET a.dxf" & vbLf, File.ReadAllText(sPdf))

                frm.lstPlotDevices.Text = "DWG To WMF"
                ' With the initial file's folder, WMF output lands beside each drawing as
                ' drawing.wmf, with no layout suffix.
                frm.radUseInitialFileForExport.Checked = True
                frm.btnStartBatch.PerformClick()
                Assert.Equal("Exported: " & Path.Combine(sFolder, "a.wmf") & ".", Statuses(frm)(0))
                Assert.Contains("Format: WMF" & vbLf, File.ReadAllText(Path.Combine(sFolder, "b.wmf")))

                frm.lstPlotDevices.Text = "DWG To DXF"
                frm.radUseFolderForExport.Checked = True
                ' DWG To DXF writes a copy named like the drawing into the folder; the status of
                ' b, the second row, gives its path.
                frm.btnStartBatch.PerformClick()
                Assert.Equal("Exported: " & Path.Combine(sOut, "b.dxf") & ".", Statuses(frm)(1))
                Assert.Contains("MODEL b.dxf", File.ReadAllText(Path.Combine(sOut, "b.dxf")))
                frm.Close()
            End Using
        Finally
            QuitStandIn(oAcad)
        End Try
    End Sub

    <Fact>
    Public Sub Zip_EachAloneOrAllInOne_WithoutAutoCAD_AMissingFileGetsItsStatus()
        Dim sFolder As String = NewFolder()
        Dim sOut As String = NewFolder()
        Dim sA As String = MakeDrawing(sFolder, "a.dwg", 10, 10)
        Dim sB As String = MakeDrawing(sFolder, "b.dxf", 10, 10)
        Dim sMissing As String = Path.Combine(sFolder, "missing.dwg")
        Using oCloser As New DialogCloser With {.Answer = DialogResult.Cancel}
            Dim frm As Batch_Plot_DWG.Form1 = ShowForm1(oCloser)
            ' No AutoCAD process was started for this test, so the start asks for AutoCAD.
            Assert.Contains(oCloser.Texts, Function(s) s.StartsWith("Please start AutoCAD"))
            ' No AutoCAD: the start left Start Batch off, which Zip over a file list doesn't need.
            frm.btnStartBatch.Enabled = True
            ' The missing file sits between the two existing ones, so its status must not shift
            ' the statuses of the others.
            AddDrawings(frm, sA, sMissing, sB)
            frm.tabAction.SelectedTab = frm.TabPage10
            frm.txtZipFileLocation.Text = sOut
            frm.radZipFilesIndividually.Checked = True
            frm.btnStartBatch.PerformClick()

            ' Zipping each file alone gives one zip per drawing, named after it and holding just
            ' the file name; the missing file gets File not found.
            Assert.Equal({"Zipped: " & Path.Combine(sOut, "a.zip"), "File not found.", "Zipped: " & Path.Combine(sOut, "b.zip")}, Statuses(frm))
            Using oZip As ZipFile = ZipFile.Read(Path.Combine(sOut, "b.zip"))
                Assert.Equal({"b.dxf"}, oZip.EntryFileNames)
            End Using

            frm.radUseThisName.Checked = True
            ' A single archive named all gets the .zip extension added, and each existing drawing
            ' reports that archive.
            frm.txtZipFileName.Text = "all"
            frm.btnStartBatch.PerformClick()
            Dim sAll As String = Path.Combine(sOut, "all.zip")
            Assert.Equal({"Zipped into: " & sAll, "File not found.", "Zipped into: " & sAll}, Statuses(frm))
            Using oZip As ZipFile = ZipFile.Read(sAll)
                Assert.Equal({"a.dwg", "b.dxf"}, oZip.EntryFileNames.OrderBy(Function(s) s))
            End Using
            frm.Close()
        End Using
    End Sub

End Class
