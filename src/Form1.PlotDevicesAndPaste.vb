' Reacts to plot device choices and pastes clipboard values into a grid. Choosing a device sets
' the batch object's printer name and usually rebuilds the media size list and m_dtMediaName from
' the batch object. Listed export devices force the export checkbox on, and a second set of
' converters also clears the media sizes and disables the size and plot style groups. Pasting
' prefers RTF clipboard data, which GetTableFromRtfString and PurgeRtfCmds parse into a DataTable,
' and falls back to plain text lines. Each non-blank value becomes one row in the UserDGV_DragDrop
' grid.
Imports System.AppDomain
Imports System.Reflection
Imports Ionic.Zip
Imports System.Threading.Thread
Imports Growl.Connector
Imports GrowlNotifications
Imports ZXing


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Interface functions "
    ''' <summary>
    ''' Names are matched exactly and case-sensitively, so any unlisted device takes the last
    ''' branch, where export is unchecked and left editable. The groups are enabled first so that a
    ''' converter chosen earlier does not leave them disabled.
    ''' </summary>
    Private Sub lstPlotDevices_SelectedIndexChanged(ByVal sender As System.Object, _
                                                ByVal e As System.EventArgs) Handles lstPlotDevices.SelectedIndexChanged
        Dim s As String = lstPlotDevices.Text
        grpMediaSizes.Enabled = True
        grpCTBPlotStyles.Enabled = True
        grpSTBPlotStyles.Enabled = True

        If s = "Adobe PDF" _
            Or s = "DWF6 ePlot.pc3" _
            Or s = "DWFx ePlot (XPS Compatible).pc3" _
            Or s = "DWG To PDF.pc3" _
            Or s = "PublishToWeb JPG.pc3" _
            Or s = "PublishToWeb PNG.pc3" Then
            chkExport.Checked = True
            chkExport.Enabled = False

            If s <> "" Then
                Me.m_cBatch.sPrinterName = s
                GetMediaSize()
                ' Setting Checked raises CheckedChanged only when the value changes, so this
                ' direct call runs the export-location setup even when the box was already
                ' checked.
                chkExport_CheckedChanged(Nothing, Nothing)
            End If
        ElseIf s = "DWG To BMP" _
            Or s = "DWG To DXF" _
            Or s = "DWG To EPS" _
            Or s = "DWG To SAT" _
            Or s = "DWG To WMF" Then
            chkExport.Checked = True
            chkExport.Enabled = False
            Me.m_cBatch.sPrinterName = s
            ' These converters get no media list, so the list is cleared; m_dtMediaName keeps the
            ' rows of the previous device.
            Me.lstMediaSizes.Items.Clear()
            grpMediaSizes.Enabled = False
            grpCTBPlotStyles.Enabled = False
            grpSTBPlotStyles.Enabled = False
        Else
            If s <> "" Then
                Me.m_cBatch.sPrinterName = s
                GetMediaSize()
            End If
            ' Unchecking leaves the location group as it was, since chkExport_CheckedChanged acts
            ' only on a checked box.
            chkExport.Checked = False
            chkExport.Enabled = True
        End If
        ResetInterface()
    End Sub
    Private Sub GetMediaSize()
        'Get the Media Sizes and list it
        ToolStripStatusLabel1.Text = "Getting Media Sizes..."
        ToolStripStatusLabel1.ForeColor = Drawing.Color.White
        ToolStripStatusLabel1.BackColor = Drawing.Color.Red
        Cursor = Cursors.WaitCursor
        ' DoEvents lets the red status text and the wait cursor paint before the media size query
        ' runs on the UI thread.
        Application.DoEvents()

        Dim nCount As Integer = 0
        m_cBatch.PlotterName = lstPlotDevices.Text
        Dim sMediaNames() As String
        Dim arrMediaSizes() As Object = m_cBatch.GetMediaSizes
        ReDim sMediaNames(UBound(arrMediaSizes))
        ' Each row pairs a raw media name from GetMediaSizes with the name m_cBatch.Item returns
        ' for it, which is the name the list shows. An empty array gives UBound -1, so no rows are
        ' added.
        m_dtMediaName = New DataTable
        m_dtMediaName.Columns.Add("MediaName")
        m_dtMediaName.Columns.Add("User_MediaName")

        lstMediaSizes.Items.Clear()
        For nCount = LBound(arrMediaSizes) To UBound(arrMediaSizes)
            Dim dRow As DataRow = m_dtMediaName.Rows.Add
            sMediaNames(nCount) = m_cBatch.Item(arrMediaSizes(nCount).ToString)
            dRow("MediaName") = arrMediaSizes(nCount).ToString
            dRow("User_MediaName") = sMediaNames(nCount)
            Me.lstMediaSizes.Items.Add(sMediaNames(nCount))
        Next
        lstMediaSizes.Sorted = True

        ' Assigning Text reselects the item that matches the current text, if there is one, in the
        ' rebuilt and sorted list.
        lstMediaSizes.Text = lstMediaSizes.Text
    End Sub
    Private Sub chkExport_CheckedChanged(ByVal sender As System.Object, _
                                     ByVal e As System.EventArgs) Handles chkExport.CheckedChanged
        ' Only a checked box is handled: it enables the location group and reruns the
        ' radUseInitialFileLocation handler.
        If chkExport.Checked Then
            grpExportedFileLocation.Enabled = True
            radUseInitialFileLocation_CheckedChanged(Nothing, Nothing)
        End If
    End Sub
    Private Sub btnPaste_Click(ByVal sender As System.Object, _
                                          ByVal e As System.EventArgs) Handles btnPaste.Click
        Dim DRow As DataRow
        Dim DCol As DataColumn
        ' RTF is tried first so that a copied range splits into its cells. Values are added row by
        ' row, left to right, skipping blanks, so a 2×2 range with one empty cell adds three grid
        ' rows.
        If Clipboard.ContainsText(TextDataFormat.Rtf) Then
            Dim dtFromClipboard As DataTable = GetTableFromRtfString(Clipboard.GetText(TextDataFormat.Rtf))
            For Each DRow In dtFromClipboard.Rows
                For Each DCol In dtFromClipboard.Columns
                    If DRow(DCol.ColumnName).ToString.Trim <> "" Then
                        AddToDGV(DRow(DCol.ColumnName).ToString.Trim)
                    Else
                        'Clipboard values where some columns could be blank
                    End If
                Next
            Next
        ElseIf Clipboard.ContainsText(TextDataFormat.Text) Then
            Dim strClipboardData As String = Clipboard.GetText(TextDataFormat.Text)
            ' Trim strips leftover line-break characters and spaces, and blank lines are dropped.
            Dim strClipboardLines() As String = strClipboardData.Split(ControlChars.CrLf)
            For Each strRow As String In strClipboardLines
                If strRow.Trim <> "" Then AddToDGV(strRow.Trim)
            Next
        Else
            MsgBox("Incompatible or missing value in the clipboard!", MsgBoxStyle.Exclamation)
        End If
    End Sub
    ''' <summary>
    ''' Rows are found at each unescaped \row and the nearest \trowd before it. The text between
    ''' them is split at "\cell " markers (a trailing space is required), and PurgeRtfCmds cleans
    ''' each piece. Columns are named "1", "2", ... after the cell count of the first row.
    ''' </summary>
    Private Function GetTableFromRtfString(ByVal StrRtfData As String) As DataTable
        Dim nRowCmdPos As Integer = 0
        Dim nRowStartPos As Integer = 0
        Dim dtTable As New DataTable

        Dim bFirstRow As Boolean = False
        Do
            nRowCmdPos = StrRtfData.IndexOf("\row", nRowCmdPos, StringComparison.OrdinalIgnoreCase)
            If nRowCmdPos < 0 Then
                'Value(s) it copied from localized version of Excel2003
                If dtTable.Rows.Count = 0 Then
                    ' With no \row in the RTF, plain clipboard text is used instead: each
                    ' non-blank trimmed line becomes a row in one column named "1".
                    If Clipboard.ContainsText(TextDataFormat.Text) Then
                        Dim strClipboardData As String = Clipboard.GetText(TextDataFormat.Text)
                        Dim strClipboardLines() As String = strClipboardData.Split(ControlChars.CrLf)
                        dtTable.Columns.Add("1")
                        For Each strRow As String In strClipboardLines
                            If strRow.Trim <> "" Then
                                dtTable.Rows.Add(strRow.Trim)
                            End If
                        Next
                    End If
                End If
                Exit Do
            End If

            If StrRtfData.Chars(nRowCmdPos - 1) = "\"c Then
                '\row was escaped. Continue at next position.
                nRowCmdPos += 1
                Continue Do
            End If

            '\trowd start of row
            nRowStartPos = StrRtfData.LastIndexOf("\trowd", nRowCmdPos, StringComparison.OrdinalIgnoreCase)

            If nRowStartPos < 0 Then
                Exit Do ' Start of row not found. Break out of loop.
            End If

            If StrRtfData.Chars(nRowStartPos - 1) = "\"c Then
                ' \trowd was escaped. Continue at next position.
                nRowCmdPos += 1
                Continue Do
            End If

            ' RTF data of current row
            Dim StrCurRow As String = StrRtfData.Substring(nRowStartPos, nRowCmdPos - nRowStartPos)

            ' Now, continue searching for \row after current \row:
            nRowCmdPos += 1

            Dim nCellCmdPos As Integer = 0
            Dim nLastCellCmdPos As Integer = 0
            Dim colList As New List(Of String)

            ' Find \cell in current row :
            Do
                nCellCmdPos = StrCurRow.IndexOf("\Cell ", nCellCmdPos, StringComparison.OrdinalIgnoreCase)

                If nCellCmdPos < 0 Then
                    Exit Do ' all \cell in current row were found.
                End If

                If StrCurRow.Chars(nCellCmdPos - 1) = "\"c Then
                    ' \cell was escaped. Continue at next position.
                    nCellCmdPos += 1
                    Continue Do
                End If

                ' Cell value found. Add to colList and purge RTF commands.
                colList.Add(PurgeRtfCmds(StrCurRow.Substring(nLastCellCmdPos, nCellCmdPos - nLastCellCmdPos)))

                ' Continue the search after "\cell":
                nLastCellCmdPos = nCellCmdPos
                nCellCmdPos += 1
            Loop While nLastCellCmdPos > 0

            ' Now, jus add the row to the DataTable:
            If bFirstRow Then ' First row is used to define columns:
                bFirstRow = False
                For Each data As String In colList
                    dtTable.Columns.Add(data)
                Next
            Else

                If dtTable.Columns.Count = 0 Then
                    'Multiple lines have been copied
                    For Each data As String In colList
                        dtTable.Columns.Add((dtTable.Columns.Count + 1).ToString)
                    Next
                End If

                dtTable.Rows.Add(colList.ToArray())
            End If

        Loop While nRowStartPos > 0 AndAlso nRowCmdPos > 0

        Return dtTable
    End Function
    ''' <summary>
    ''' Removes each backslash command through the next space, or to the end if there is none, keeps
    ''' "\\" as one literal backslash, and trims spaces at both ends; braces and other text stay.
    ''' Example: in "\pard\intbl Total" the first space follows "\intbl", so "\pard\intbl " is
    ''' removed in one step, leaving "Total".
    ''' </summary>
    Private Function PurgeRtfCmds(ByVal StrRtf As String) As String

        Dim nPos As Integer = 0
        Dim nEndPos As Integer = 0

        'Look for next "\"-Command :
        While nPos < StrRtf.Length

            nPos = StrRtf.IndexOf("\"c, nPos)

            If nPos < 0 Then Exit While ' No more "\"-Commands

            ' The first backslash is dropped, and the search skips the kept one so it is not read
            ' as the start of a command.
            If StrRtf.Chars(nPos + 1) = "\"c Then

                ' Jus remove the first backslash:
                StrRtf = StrRtf.Remove(nPos, 1)

                ' Text resumes after "\\" 
                nPos += 1

                Continue While
            End If

            ' Look for next whitespace:
            nEndPos = StrRtf.IndexOf(" "c, nPos)

            If nEndPos < 0 Then
                If StrRtf.Length > 0 Then
                    nEndPos = StrRtf.Length - 1
                Else

                    Exit While ' End of string...
                End If
            End If

            ' Remove RTF cmd including the whitespace:
            StrRtf = StrRtf.Remove(nPos, nEndPos - nPos + 1)

        End While

        ' Now, remove WhiteSpace from end of string:
        If StrRtf.Length > 0 Then
            While StrRtf.Length > 0 AndAlso StrRtf.Chars(StrRtf.Length - 1) = " "c
                StrRtf = StrRtf.Remove(StrRtf.Length - 1)
            End While
        End If

        ' Now, remove WhiteSpace from start of string:
        If StrRtf.Length > 0 Then
            ' This loop cannot run off the end: trailing spaces are already gone, so a non-empty
            ' string ends in a non-space.
            While StrRtf.Chars(0) = " "c
                StrRtf = StrRtf.Substring(1, StrRtf.Length - 1)
            End While
        End If

        Return StrRtf

    End Function
    ''' <summary>
    ''' Each value becomes a new row of the UserDGV_DragDrop grid, held in its first cell.
    ''' </summary>
    Public Sub AddToDGV(ByVal sValue As String)
        UserDGV_DragDrop.DataGridView1.Rows.Add(sValue)
    End Sub
#End Region
End Class
