Imports Base.Common_Batch_Plot_DWG

Public Class Form1BaseTests

    <Fact>
    Public Sub BarCodes_PictureFollowsTextAndTypeAndShowsTheEncoderMessage()
        Using oCloser As New DialogCloser With {.Answer = DialogResult.Cancel}
            Dim frm As Batch_Plot_DWG.Form1 = ShowForm1(oCloser)
            frm.tabAction.SelectedTab = frm.TabPage20
            Assert.Equal(4, frm.cboBarCodes_Type.Items.Count)

            ' Setting the type and the text redraws picBarCodes; a QR code comes out square.
            frm.cboBarCodes_Type.Text = "QR code"
            frm.txtBarCodes_Text_to_encode.Text = "A-12"
            Dim oQr As Image = frm.picBarCodes.Image
            Assert.NotNull(oQr)
            Assert.Equal(oQr.Width, oQr.Height)
            frm.BarCodes_CopyToClipboard.PerformClick()
            Assert.True(Clipboard.ContainsImage())

            ' Changing only the type must give a new image object.
            frm.cboBarCodes_Type.Text = "Code 128"
            Assert.NotSame(oQr, frm.picBarCodes.Image)

            frm.cboBarCodes_Type.Text = "Code 39"
            ' ä is outside the Code 39 character set, so no picture is shown and lblBarCodes_Error
            ' holds the encoder's message.
            frm.txtBarCodes_Text_to_encode.Text = "ä"
            Assert.Null(frm.picBarCodes.Image)
            Assert.NotEqual("", frm.lblBarCodes_Error.Text)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Trial_StartBatchRunsWithDaysLeftAndStopsAtTheDialogWithNone()
        ' trial.dat is overwritten for the test; Finally puts back the saved content, or deletes
        ' the file if there was none.
        Dim sTrialFile As String = Path.Combine(Base.clsUtil.GetUserDataDirectoryPath(), "trial.dat")
        Dim sSaved As String = If(File.Exists(sTrialFile), File.ReadAllText(sTrialFile), Nothing)
        Try
            ' The file holds a start time in ticks and a second line of 0; with the start 29.5
            ' days back, preatirziu is expected to return 1.
            File.WriteAllText(sTrialFile, Now.AddDays(-29.5).Ticks.ToString & vbCrLf & "0")
            Assert.Equal(1L, Licensing.preatirziu())
            ' t.InregClickuri then turns that second line into 1, and t.lZileramase reads 1.
            t.InregClickuri()
            Assert.Equal(1L, t.lZileramase)
            Assert.Equal("1", File.ReadAllLines(sTrialFile)(1))

            ' A start 31 days back leaves none: Start Batch shows a single Register message and
            ' tabFilesSelection_BatchResults stays on index 0.
            File.WriteAllText(sTrialFile, Now.AddDays(-31).Ticks.ToString & vbCrLf & "0")
            Using oCloser As New DialogCloser With {.Answer = DialogResult.Cancel}
                Dim frm As Batch_Plot_DWG.Form1 = ShowForm1(oCloser)
                Assert.True(frm.btnr.Visible)
                oCloser.Texts.Clear()
                frm.btnStartBatch.Enabled = True
                frm.btnStartBatch.PerformClick()
                ' DoEvents lets queued messages run before the texts are counted.
                Application.DoEvents()
                Assert.Equal(1, oCloser.Texts.Count)
                Assert.StartsWith("Register", oCloser.Texts(0))
                Assert.Equal(0, frm.tabFilesSelection_BatchResults.SelectedIndex)
                frm.Close()
            End Using
        Finally
            If sSaved Is Nothing Then File.Delete(sTrialFile) Else File.WriteAllText(sTrialFile, sSaved)
        End Try
    End Sub

    <Fact>
    Public Sub Paste_RtfCellsBecomeRowsAndEscapedMarkersAreText()
        Using oCloser As New DialogCloser With {.Answer = DialogResult.Cancel}
            Dim frm As Batch_Plot_DWG.Form1 = ShowForm1(oCloser)
            ' Two rows of two cells each; \\ is the RTF escape for one backslash, \b is a control
            ' word, and the last cell holds only spaces.
            Dim sRtf As String = "{\rtf1 \trowd \cellx100\cellx200 \intbl a.dwg\cell \intbl b\\c.dwg\cell \row " & _
                                 "\trowd \cellx100\cellx200 \intbl \b d.dwg\cell \intbl   \cell \row }"
            Dim dt As DataTable = CType(CallPrivate(frm, "GetTableFromRtfString", sRtf), DataTable)
            Assert.Equal(2, dt.Columns.Count)
            Assert.Equal(2, dt.Rows.Count)
            ' Control words and their delimiting space are dropped and escapes resolved, so the
            ' cells read a.dwg, b\c.dwg, d.dwg and an empty string.
            Assert.Equal("a.dwg", dt.Rows(0)(0).ToString)
            Assert.Equal("b\c.dwg", dt.Rows(0)(1).ToString)
            Assert.Equal("d.dwg", dt.Rows(1)(0).ToString)
            Assert.Equal("", dt.Rows(1)(1).ToString)

            frm.UserDGV_DragDrop.DataGridView1.Rows.Clear()
            ' For plain text, the blank line is dropped and x2.dwg is trimmed, which gives two
            ' rows.
            Clipboard.SetText("x1.dwg" & vbCrLf & vbCrLf & "  x2.dwg  " & vbCrLf)
            frm.btnPaste.PerformClick()
            Dim sRows = frm.UserDGV_DragDrop.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value.ToString).ToArray()
            Assert.Equal({"x1.dwg", "x2.dwg"}, sRows)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub UserDGV_DroppedFilesBecomeRowsOnlyWhenDropIsAllowedAndClearEmptiesTheList()
        Dim oDgv As New Base.UserDGV
        oDgv.DataGridView1.Columns.Add("Path and File Name", "Path and File Name")
        oDgv.DataGridView1.AllowUserToAddRows = False
        ' AllowDrop is still off, so the paths are ignored; AllowUserToAddRows False keeps the
        ' new-row placeholder out of the counts.
        oDgv.AddDroppedFiles({"/d/a.dwg", "/d/b.dxf"})
        Assert.Equal(0, oDgv.DataGridView1.Rows.Count)
        oDgv.DataGridView1.AllowDrop = True
        oDgv.AddDroppedFiles({"/d/a.dwg", "/d/b.dxf"})
        ' DgvToDt takes the column name from the grid column and keeps the drop order.
        Dim dt As DataTable = Base.clsDataSetUtility.DgvToDt(oDgv.DataGridView1)
        Assert.Equal("Path and File Name", dt.Columns(0).ColumnName)
        Assert.Equal({"/d/a.dwg", "/d/b.dxf"}, dt.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToArray())
        oDgv.btnClearList.PerformClick()
        Assert.Equal(0, oDgv.DataGridView1.Rows.Count)
    End Sub

    <Fact>
    Public Sub Settings_TextBoxesCheckBoxesAndOptionsComeBackWhenTheFormOpensNext()
        Using oCloser As New DialogCloser With {.Answer = DialogResult.Cancel}
            Dim frm As Batch_Plot_DWG.Form1 = ShowForm1(oCloser)
            frm.txtZipFileName.Text = "drawings.zip"
            ' Flipping the check box makes its value differ from the one the form opened with, so
            ' the reopened form shows that it was stored.
            frm.chkCenterPlot.Checked = Not frm.chkCenterPlot.Checked
            Dim bCenter As Boolean = frm.chkCenterPlot.Checked
            frm.radUseThisName.Checked = True
            frm.Close()

            frm = ShowForm1(oCloser, True)
            Assert.Equal("drawings.zip", frm.txtZipFileName.Text)
            Assert.Equal(bCenter, frm.chkCenterPlot.Checked)
            Assert.True(frm.radUseThisName.Checked)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Read2000B_StopsAtTheEndOfADrawingShorterThanItsSectionRecordSays()
        Dim sFile As String = Path.Combine(NewFolder(), "short.dwg")
        ' Write(Integer) emits four little-endian bytes, so the file is 134 bytes: six version
        ' characters, 28 bytes from the writes between, and 100 zero bytes.
        Using oWriter As New BinaryWriter(File.Create(sFile))
            oWriter.Write("AC1015".ToCharArray)
            oWriter.Write(New Byte(6) {})
            oWriter.Write(40)
            oWriter.Write(New Byte(3) {})
            oWriter.Write(1)
            oWriter.Write(CByte(2))
            oWriter.Write(100000)
            oWriter.Write(0)
            oWriter.Write(New Byte(99) {})
        End Using
        ' There is no assertion: the test passes when read2000B returns without an exception on
        ' this short file.
        Batch_Plot_DWG.SMI2000Easy.read2000B(sFile)
    End Sub

End Class
