Imports System.IO

''' <summary>
''' clsBatch: the Plot, Export and Zip actions.
''' </summary>
Partial Public Class clsBatch

    ''' <summary>Zips for the Zip action and for eTransmit; each file done shows on the status bar.</summary>
    Private WithEvents m_cIonicZip As New clsIonicZip
    ''' <summary>The plot files the running Plot or Export wrote.</summary>
    Private m_sPlotFiles As List(Of String)

    ''' <summary>Plots the chosen layouts of each drawing to the chosen device. With "Send plot
    ''' files together" each is plotted to a plot file in AutoCAD's spool folder, and after the
    ''' last drawing the files are handed to AutoCAD's spooler together.</summary>
    Public Sub StartBatchPrint()
        ShowFileStatuses()
        m_sPlotFiles = New List(Of String)
        If m_frm.chkUse_Spooler.Checked Then
            Dim sSpoolFolder As String = m_oAcad.Preferences.Files.PrintSpoolerPath
            ProcessFiles(Function(oDoc, drFile) PlotDrawing(oDoc, sSpoolFolder, ".plt", "Plot files, sent after the last drawing"))
            If m_sPlotFiles.Count > 0 Then
                Dim oSpooler As New ProcessStartInfo(m_oAcad.Preferences.Files.PrintSpoolExecutable,
                                                     String.Join(" ", m_sPlotFiles.Select(Function(s) """" & s & """"))) With {.UseShellExecute = False}
                Process.Start(oSpooler).WaitForExit()
            End If
        Else
            ProcessFiles(Function(oDoc, drFile) PlotDrawing(oDoc, Nothing, Nothing, "Plotted"))
        End If
    End Sub

    ''' <summary>For the PDF, DWF, JPG and PNG devices (any other device: .plt) the chosen layouts
    ''' of each drawing are plotted to files; "DWG To DXF" saves a DXF copy; "DWG To BMP/EPS/SAT/WMF"
    ''' export the drawing. The files go into the drawing's own folder or the chosen one.</summary>
    Public Sub StartBatchExport()
        ShowFileStatuses()
        m_sPlotFiles = New List(Of String)
        ProcessFiles(Function(oDoc, drFile)
                         Dim sFolder As String = If(bUseInitialFileLocationExport, Base.clsUtil.Path_FixTrailingSeparator(oDoc.Path), sExportedFileLocation)
                         Dim sName As String = sFolder & Path.GetFileNameWithoutExtension(CStr(oDoc.Name))
                         Select Case sPrinterName
                             Case "DWG To DXF"
                                 oDoc.SaveAs(sName & ".dxf", 37) 'ac2007_dxf
                                 Return "Exported: " & sName & ".dxf."
                             Case "DWG To BMP", "DWG To EPS", "DWG To SAT", "DWG To WMF"
                                 Dim sFormat As String = sPrinterName.Substring("DWG To ".Length)
                                 oDoc.Export(sName, sFormat, Nothing)
                                 Return "Exported: " & sName & "." & sFormat.ToLower & "."
                             Case Else
                                 Dim sExtension As String = If({"pdf", "dwfx", "dwf", "jpg", "png"}.FirstOrDefault(Function(s) sPrinterName.ToLower.Contains(s)), "plt")
                                 Return PlotDrawing(oDoc, sFolder, "." & sExtension, "Exported")
                         End Select
                     End Function)
    End Sub

    ''' <summary>Zips each drawing alone (name.zip) or all into the named zip, in the chosen
    ''' folder. Needs no AutoCAD: a missing file gets its Status and the rest go on.</summary>
    Public Sub StartBatchZip()
        ShowFileStatuses()
        Dim sFolder As String = Base.clsUtil.Path_FixTrailingSeparator(sZipFileLocation)
        Dim drZipped As New List(Of DataRow)
        For Each drFile As DataRow In dtFiles.Rows
            Application.DoEvents()
            If m_frm.btnExit.Text = "Exit" Then Exit For
            Dim sPath As String = drFile.Item("Path and File Name").ToString
            Try
                If Not File.Exists(sPath) Then
                    drFile.Item("Status") = "File not found."
                ElseIf bZipFilesIndividually Then
                    Dim sZip As String = sFolder & Path.GetFileNameWithoutExtension(sPath) & ".zip"
                    m_cIonicZip.ZipFiles({sPath}, sZip)
                    drFile.Item("Status") = "Zipped: " & sZip
                Else
                    drZipped.Add(drFile)
                End If
            Catch ex As Exception
                drFile.Item("Status") = "Error: " & ex.Message
            End Try
            drFile.Item("Date") = Now
        Next
        If drZipped.Count = 0 Then Exit Sub
        Dim sZipFile As String = sFolder & sZipFileName
        If Not sZipFile.EndsWith(".zip", StringComparison.OrdinalIgnoreCase) Then sZipFile &= ".zip"
        Dim sStatus As String = "Zipped into: " & sZipFile
        Try
            m_cIonicZip.ZipFiles(drZipped.Select(Function(dr) dr.Item("Path and File Name").ToString), sZipFile)
        Catch ex As Exception
            sStatus = "Error: " & ex.Message
        End Try
        For Each drFile As DataRow In drZipped
            drFile.Item("Status") = sStatus
        Next
    End Sub

    Private Sub m_cIonicZip_DoneWithFile(ByVal iFileCount As Integer, ByVal sFileName As String) Handles m_cIonicZip.DoneWithFile
        RaiseEvent clsAcadLateBind_ClassMessage("Zipped " & iFileCount.ToString & ": " & sFileName)
    End Sub

    ''' <summary>Shows the drawings with their Status and Date in Batch Results.</summary>
    Private Sub ShowFileStatuses()
        SetUserDGV1_BatchResults(m_frm.UserDGV1_BatchResults.DataGridView1)
        m_dgvBatchResults.DataSource = dtFiles
    End Sub

    ''' <summary>
    ''' Plots the layouts chosen under "Model / Paper Space" with the form's settings: to the device
    ''' when sFolder is Nothing, else each into a file in sFolder named after the drawing (and the
    ''' layout where there are several) with sExtension. "Confirm each plot" asks first; eTransmit
    ''' comes before. Returns the Status: sDone with the layouts plotted (or the files), the ones
    ''' skipped, the eTransmit zip.
    ''' </summary>
    Private Function PlotDrawing(ByVal oDoc As Object, ByVal sFolder As String, ByVal sExtension As String, ByVal sDone As String) As String
        Dim sStatus As String = If(m_frm.chkeTransmit.Checked, ETransmit(oDoc) & " ", "")
        Dim oLayouts As List(Of Object) = LayoutsToPlot(oDoc)
        If oLayouts.Count = 0 Then Return sStatus & "No layout to plot."
        Dim sPlotted As New List(Of String)
        Dim sSkipped As New List(Of String)
        Dim oPlot As Object = oDoc.Plot
        oPlot.NumberOfCopies = iNumberCopies
        For Each oLayout As Object In oLayouts
            If m_frm.chkConfirmEachPlot.Checked AndAlso
               MsgBox("Plot " & oLayout.Name & " of " & oDoc.Name & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then
                sSkipped.Add(oLayout.Name)
                Continue For
            End If
            SetPlotSettings(oDoc, oLayout)
            Dim sFile As String = Nothing
            Dim bPlotted As Boolean
            Dim oStamp As Object = AddPlotStamp(oDoc, oLayout)
            Try
                oPlot.SetLayoutsToPlot(New Object() {oLayout.Name})
                If sFolder Is Nothing Then
                    bPlotted = oPlot.PlotToDevice()
                Else
                    sFile = sFolder & Path.GetFileNameWithoutExtension(CStr(oDoc.Name)) & If(oLayouts.Count > 1, "-" & oLayout.Name, "") & sExtension
                    bPlotted = oPlot.PlotToFile(sFile)
                End If
            Finally
                If oStamp IsNot Nothing Then oStamp.Delete()
            End Try
            If Not bPlotted Then Throw New InvalidOperationException("AutoCAD could not plot " & oLayout.Name & " to " & sPrinterName & ".")
            If sFile IsNot Nothing Then m_sPlotFiles.Add(sFile)
            sPlotted.Add(If(sFile, oLayout.Name))
        Next
        Return sStatus & sDone & ": " & If(sPlotted.Count = 0, "none", String.Join(", ", sPlotted)) & "." &
               If(sSkipped.Count = 0, "", " Skipped: " & String.Join(", ", sSkipped) & ".")
    End Function

    ''' <summary>The layouts chosen under "Model / Paper Space", in tab order.</summary>
    Private Function LayoutsToPlot(ByVal oDoc As Object) As List(Of Object)
        Dim sSpace As String = m_cntrPrintSheetOptions.OfType(Of RadioButton).First(Function(r) r.Checked).Text
        If sSpace = "Active Space" Then Return New List(Of Object) From {oDoc.ActiveLayout}
        Dim oLayouts As New List(Of Object)
        For Each oLayout As Object In oDoc.Layouts
            Select Case sSpace
                Case "Model Space Only" : If oLayout.ModelType Then oLayouts.Add(oLayout)
                Case "Paper Space Only" : If Not oLayout.ModelType AndAlso oLayout.Block.Name = "*Paper_Space" Then oLayouts.Add(oLayout)
                Case "All Paper Layouts" : If Not oLayout.ModelType Then oLayouts.Add(oLayout)
                Case Else : oLayouts.Add(oLayout)
            End Select
        Next
        Return oLayouts
    End Function

    ''' <summary>The form's plot settings on the layout: device, media, plot area, the CTB (else
    ''' the STB) plot style table, scale to fit, center, the offset (entered in mm; in inches for
    ''' inch media) and the orientation (Auto Select: landscape when the drawing's extents are
    ''' wider than high), turned against the paper.</summary>
    Private Sub SetPlotSettings(ByVal oDoc As Object, ByVal oLayout As Object)
        oLayout.ConfigName = sPrinterName
        If sPaperName <> "" Then oLayout.CanonicalMediaName = sPaperName
        oLayout.PlotType = iPlotArea
        oLayout.StyleSheet = If(m_frm.lstCTB_PlotStyleTable.Text <> "", m_frm.lstCTB_PlotStyleTable.Text, m_frm.lstSTB_PlotStyleTable.Text)
        oLayout.UseStandardScale = True
        oLayout.StandardScale = 0 'acScaleToFit
        oLayout.CenterPlot = m_frm.chkCenterPlot.Checked
        Dim dMmPerUnit As Double = If(InStr(sPaperName, "_Inches)", CompareMethod.Text) > 0, 25.4, 1)
        oLayout.PlotOrigin = New Double() {CDbl(m_frm.txtPlotOffset_X.Text) / dMmPerUnit, CDbl(m_frm.txtPlotOffset_Y.Text) / dMmPerUnit}
        Dim bLandscape As Boolean = m_frm.rad90Degrees.Checked
        If m_frm.radAutoSelectOrientation.Checked Then
            Dim dMin() As Double = oDoc.GetVariable("EXTMIN")
            Dim dMax() As Double = oDoc.GetVariable("EXTMAX")
            bLandscape = dMax(0) - dMin(0) > dMax(1) - dMin(1)
        End If
        Dim dWidth, dHeight As Double
        oLayout.GetPaperSize(dWidth, dHeight)
        oLayout.PlotRotation = If(bLandscape = (dWidth > dHeight), 0, 1) 'ac0degrees, ac90degrees
    End Sub

    ''' <summary>The chosen plot stamp as a text in the layout's space: at the lower left of the
    ''' drawing's extents in model space, at the paper's origin in a layout. Nothing when none is
    ''' chosen.</summary>
    Private Function AddPlotStamp(ByVal oDoc As Object, ByVal oLayout As Object) As Object
        Dim sStamp As String = m_frm.cboPlotStamp.Text
        If sStamp = "" Then Return Nothing
        If Not oLayout.ModelType Then Return oLayout.Block.AddText(sStamp, New Double() {0, 0, 0}, 2.5)
        Dim dMin() As Double = oDoc.GetVariable("EXTMIN")
        Dim dMax() As Double = oDoc.GetVariable("EXTMAX")
        Return oLayout.Block.AddText(sStamp, dMin, (dMax(1) - dMin(1)) / 50)
    End Function

    ''' <summary>eTransmit: saves the drawing, then zips it with the xrefs it names (those found)
    ''' into a zip of its name beside it. Returns the Status part.</summary>
    Private Function ETransmit(ByVal oDoc As Object) As String
        oDoc.Save()
        Dim sFiles As New List(Of String) From {CStr(oDoc.FullName)}
        Dim sMissing As New List(Of String)
        For Each oBlock As Object In oDoc.Blocks
            If oBlock.IsXRef Then
                Dim sXref As String = Path.Combine(CStr(oDoc.Path), CStr(oBlock.Path).Replace("\"c, Path.DirectorySeparatorChar))
                If File.Exists(sXref) Then sFiles.Add(sXref) Else sMissing.Add(oBlock.Path)
            End If
        Next
        Dim sZip As String = Path.ChangeExtension(CStr(oDoc.FullName), ".zip")
        m_cIonicZip.ZipFiles(sFiles, sZip)
        Return "eTransmit: " & sZip & If(sMissing.Count = 0, "", " (not found: " & String.Join(", ", sMissing) & ")") & "."
    End Function

End Class
