''' <summary>
''' clsBatch: the System Variables, Purge and Audit, List XData and Import Page Setup actions.
''' </summary>
Partial Public Class clsBatch

    ''' <summary>One Batch Results row per drawing: its Status, file size, date saved and the value
    ''' of each system variable named in the XML file (one element per variable, its text the
    ''' name).</summary>
    Public Sub StartBatch_System_Variables(ByVal sXmlPathWithoutExtension As String)
        Dim oXml As New Xml.XmlDocument
        oXml.Load(sXmlPathWithoutExtension & ".xml")
        Dim sNames As List(Of String) = oXml.DocumentElement.SelectNodes("*").Cast(Of Xml.XmlNode).Select(Function(n) n.InnerText.Trim).ToList
        NewBatchResults({"Path and File Name", "Status", "Size", "Date Saved"}.Concat(sNames).ToArray)
        For Each drFile As DataRow In dtFiles.Rows
            AddBatchResult(drFile.Item("Path and File Name"))
        Next
        ProcessFiles(Function(oDoc, drFile)
                         Dim drResult As DataRow = m_dtResults.Rows(dtFiles.Rows.IndexOf(drFile))
                         Dim oInfo As New IO.FileInfo(oDoc.FullName)
                         drResult.Item("Size") = oInfo.Length.ToString
                         drResult.Item("Date Saved") = oInfo.LastWriteTime.ToString
                         For Each sName As String In sNames
                             Try
                                 drResult.Item(sName) = ValueAsText(oDoc.GetVariable(sName))
                             Catch ex As Exception
                                 drResult.Item(sName) = "Error: " & ex.Message
                             End Try
                         Next
                         Return "Done."
                     End Function)
        For i As Integer = 0 To dtFiles.Rows.Count - 1
            m_dtResults.Rows(i).Item("Status") = dtFiles.Rows(i).Item("Status")
        Next
    End Sub

    ''' <summary>Purge All, Audit and Fix Errors, Purge All Again, as checked and in that order,
    ''' then saves the drawing.</summary>
    Public Sub StartBatch_Purge_And_Audit()
        ShowFilesAsBatchResults()
        ProcessFiles(Function(oDoc, drFile)
                         Dim sDone As New List(Of String)
                         If m_frm.chkPurgeAll.Checked Then
                             oDoc.PurgeAll()
                             sDone.Add("Purge All")
                         End If
                         If m_frm.chkAuditAndFixErrors.Checked Then
                             oDoc.AuditInfo(True)
                             sDone.Add("Audit and Fix Errors")
                         End If
                         If m_frm.chkPurgeAllAgain.Checked Then
                             oDoc.PurgeAll()
                             sDone.Add("Purge All Again")
                         End If
                         oDoc.Save()
                         Return String.Join(", ", sDone) & ": done, saved."
                     End Function)
    End Sub

    ''' <summary>A Batch Results row per extended-data item of the entities of model space and the
    ''' paper spaces; only the application in "Application name" when one is given.</summary>
    Public Sub StartBatch_List_XData()
        Dim sApplication As String = m_frm.txtListXData_ApplicationName.Text.Trim
        NewBatchResults("Path and File Name", "Handle", "Entity Type", "Layer", "Application", "Group Code", "Value")
        ProcessFiles(Function(oDoc, drFile)
                         Dim iItems As Integer = 0
                         For Each oBlock As Object In oDoc.Blocks
                             If Not oBlock.IsLayout Then Continue For
                             For Each oEntity As Object In oBlock
                                 Dim oTypes As Object = Nothing
                                 Dim oValues As Object = Nothing
                                 oEntity.GetXData(sApplication, oTypes, oValues)
                                 If oTypes Is Nothing Then Continue For
                                 Dim sItemApplication As String = ""
                                 For i As Integer = 0 To UBound(oTypes)
                                     If oTypes(i) = 1001 Then
                                         sItemApplication = oValues(i)
                                     Else
                                         AddBatchResult(oDoc.FullName, oEntity.Handle, oEntity.ObjectName, oEntity.Layer, sItemApplication, oTypes(i), ValueAsText(oValues(i)))
                                         iItems += 1
                                     End If
                                 Next
                             Next
                         Next
                         Return iItems.ToString & " XData items."
                     End Function)
    End Sub

    ''' <summary>The page setups of the active drawing, one column.</summary>
    Public Function Get_PlotConfigurations() As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("Page Setup Name", GetType(String))
        If m_oAcad Is Nothing Then Return dt
        Dim oConfigs As Object = m_oAcad.ActiveDocument.PlotConfigurations
        For i As Integer = 0 To oConfigs.Count - 1
            dt.Rows.Add(oConfigs.Item(i).Name)
        Next
        Return dt
    End Function

    ''' <summary>Copies each page setup selected in the grid (those of the active drawing), with all
    ''' its settings, into every drawing of the list, replacing one of the same name, and saves it.</summary>
    Public Sub StartBatch_Import_Page_Setup(ByVal dgvPageSetups As DataGridView)
        Dim oSourceDoc As Object = m_oAcad.ActiveDocument
        Dim oSources As New List(Of Object)
        For Each row As DataGridViewRow In dgvPageSetups.SelectedRows
            oSources.Add(FindPlotConfiguration(oSourceDoc, row.Cells(0).Value.ToString))
        Next
        ShowFilesAsBatchResults()
        ProcessFiles(Function(oDoc, drFile)
                         Dim sNames As New List(Of String)
                         For Each oSource As Object In oSources
                             Dim oTarget As Object = FindPlotConfiguration(oDoc, oSource.Name)
                             If oTarget Is Nothing Then oTarget = oDoc.PlotConfigurations.Add(oSource.Name, oSource.ModelType)
                             oTarget.CopyFrom(oSource)
                             sNames.Add(oSource.Name)
                         Next
                         oDoc.Save()
                         Return "Imported: " & String.Join(", ", sNames) & "."
                     End Function)
    End Sub

    ''' <summary>The drawing's page setup of that name; Nothing when it has none.</summary>
    Private Function FindPlotConfiguration(ByVal oDoc As Object, ByVal sName As String) As Object
        Dim oConfigs As Object = oDoc.PlotConfigurations
        For i As Integer = 0 To oConfigs.Count - 1
            If String.Equals(oConfigs.Item(i).Name, sName, StringComparison.OrdinalIgnoreCase) Then Return oConfigs.Item(i)
        Next
        Return Nothing
    End Function

    ''' <summary>Shows the drawing list itself, with its Status and Date, as the Batch Results.</summary>
    Private Sub ShowFilesAsBatchResults()
        SetUserDGV1_BatchResults(m_frm.UserDGV1_BatchResults.DataGridView1)
        m_dgvBatchResults.DataSource = dtFiles
    End Sub

    ''' <summary>A value from AutoCAD as text; an array (a point) as its items joined by ", ".</summary>
    Private Shared Function ValueAsText(ByVal oValue As Object) As String
        If TypeOf oValue Is Array Then Return String.Join(", ", DirectCast(oValue, Array).Cast(Of Object))
        Return Convert.ToString(oValue)
    End Function

End Class
