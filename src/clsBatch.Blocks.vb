''' <summary>
''' clsBatch: the Rename Block Definitions, List Block References, Replace Blocks, Arrange Blocks
''' and Insert All Blocks actions.
''' </summary>
Partial Public Class clsBatch

    ''' <summary>AcActiveSpace.acModelSpace</summary>
    Private Const acModelSpace As Integer = 1

    ''' <summary>
    ''' Renames block definitions after the name pairs of the chosen workbook's sheet (old names in
    ''' the Old Name Column, new ones beside them in the New Name Column, from row 2: row 1 holds
    ''' the column titles, as in a Batch Results list exported to Excel). The references follow.
    ''' </summary>
    Public Sub StartBatch_Rename_Block_Definitions()
        Dim sOldNames() As String = Nothing
        Dim sNewNames() As String = Nothing
        Dim cExcel As New Base.clsExcel
        If cExcel.ConnectToExcel(True, True, True, True) <> 1 Then
            MsgBox("Excel is not running! Open an Excel file and try again.")
            Exit Sub
        End If
        If Not cExcel.GetWorkbookAndActiveSheet(m_frm.txtRenameBlockDefinitions_ExcelFile.Text) Then
            MsgBox("Excel file not found! Open the Excel file and try again.")
            Exit Sub
        End If
        If Not cExcel.GetSheet(CShort(m_frm.txtRenameBlockDefinitions_Sheet.Text), "") Then
            MsgBox("Specified sheet number not found! Check the Excel file and try again.")
            Exit Sub
        End If
        cExcel.ReadColumn(m_frm.txtRenameBlockDefinitions_OldNameColumn.Text, sOldNames, 2, 0)
        cExcel.ReadColumn(m_frm.txtRenameBlockDefinitions_NewNameColumn.Text, sNewNames, 2, 0)

        NewBatchResults("Path and File Name", "Old Name", "New Name", "Result")
        ProcessFiles(Function(oDoc, drFile)
                         For i As Integer = 1 To Math.Min(UBound(sOldNames), UBound(sNewNames))
                             Dim oBlock As Object = FindBlock(oDoc, sOldNames(i))
                             Dim sResult As String
                             If oBlock Is Nothing Then
                                 sResult = "Not found."
                             ElseIf FindBlock(oDoc, sNewNames(i)) IsNot Nothing AndAlso Not String.Equals(sOldNames(i), sNewNames(i), StringComparison.OrdinalIgnoreCase) Then
                                 sResult = "New name already used."
                             Else
                                 oBlock.Name = sNewNames(i)
                                 sResult = "Renamed."
                             End If
                             AddBatchResult(oDoc.FullName, sOldNames(i), sNewNames(i), sResult)
                         Next
                         oDoc.Save()
                         Return "Done."
                     End Function)
    End Sub

    ''' <summary>
    ''' A row per block reference in model space and the paper spaces; with "List attributes" its
    ''' attributes' tags and values; with "Detect empty block reference" a reference whose
    ''' definition is empty is deleted when the user says Yes.
    ''' </summary>
    Public Sub StartBatch_List_Block_References()
        Dim bAttributes As Boolean = m_frm.chkListBlockReferences_ListAttributes.Checked
        Dim bEmpty As Boolean = m_frm.chkListBlockReferences_DetectEmptyBlockReferences.Checked
        Dim colColumns As New List(Of String) From {"Path and File Name", "Space", "Block Name", "Layer", "Insertion Point", "X Scale", "Y Scale", "Z Scale", "Rotation", "Handle"}
        If bAttributes Then colColumns.Add("Attributes")
        If bEmpty Then colColumns.Add("Empty Definition")
        NewBatchResults(colColumns.ToArray)
        ProcessFiles(Function(oDoc, drFile)
                         Dim bDeleted As Boolean = False
                         For Each oLayout As Object In oDoc.Layouts
                             For Each oRef As Object In BlockReferences(oLayout.Block)
                                 Dim colValues As New List(Of Object) From {oDoc.FullName, oLayout.Name, oRef.Name, oRef.Layer, PointText(oRef.InsertionPoint),
                                                                            oRef.XScaleFactor, oRef.YScaleFactor, oRef.ZScaleFactor, Math.Round(oRef.Rotation * 180 / Math.PI, 6), oRef.Handle}
                                 If bAttributes Then
                                     Dim colAttributes As New List(Of String)
                                     If oRef.HasAttributes Then
                                         For Each oAttribute As Object In oRef.GetAttributes
                                             colAttributes.Add(oAttribute.TagString & " = " & oAttribute.TextString)
                                         Next
                                     End If
                                     colValues.Add(String.Join("; ", colAttributes))
                                 End If
                                 If bEmpty Then
                                     Dim oBlock As Object = FindBlock(oDoc, oRef.Name)
                                     If oBlock.Count > 0 OrElse oBlock.IsXRef Then
                                         colValues.Add("")
                                     ElseIf MsgBox("The definition of block " & oRef.Name & " is empty. Delete its reference " & oRef.Handle & " (" & oLayout.Name & ", " & oDoc.Name & ")?",
                                                   MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                                         oRef.Delete()
                                         bDeleted = True
                                         colValues.Add("Reference deleted.")
                                     Else
                                         colValues.Add("Reference kept.")
                                     End If
                                 End If
                                 AddBatchResult(colValues.ToArray)
                             Next
                         Next
                         If bDeleted Then oDoc.Save()
                         Return "Done."
                     End Function)
    End Sub

    ''' <summary>
    ''' Replaces the blocks of the active drawing that the source drawing (open in AutoCAD) also
    ''' defines: each such definition is renamed with the suffix, the source's definition is copied
    ''' in, and each reference in the chosen spaces gets a new reference to it at the same place,
    ''' layer, scale and rotation, its attributes kept or emptied as chosen. A row per replaced
    ''' reference.
    ''' </summary>
    Public Sub StartBatch_Replace_Blocks()
        Dim sSuffix As String = m_frm.txtReplaceBlocks_Suffix.Text
        NewBatchResults("Path and File Name", "Space", "Block Name", "Old Handle", "New Handle")
        ProcessFiles(Function(oDoc, drFile)
                         Dim oSource As Object = FindOpenDocument(m_frm.txtReplaceBlocks_SourceDrawing.Text)
                         If oSource Is Nothing Then Return "Source drawing is not open in AutoCAD."
                         ' Renamed name -> original name; all are renamed before any is copied in, so the
                         ' blocks nested in a copied definition are the source's.
                         Dim dicRenamed As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                         Dim colSourceBlocks As New List(Of Object)
                         For Each oBlock As Object In oDoc.Blocks
                             If oBlock.IsLayout OrElse oBlock.IsXRef OrElse CStr(oBlock.Name).StartsWith("*") Then Continue For
                             Dim oSourceBlock As Object = FindBlock(oSource, oBlock.Name)
                             If oSourceBlock IsNot Nothing Then
                                 colSourceBlocks.Add(oSourceBlock)
                                 dicRenamed.Add(oBlock.Name & sSuffix, oBlock.Name)
                             End If
                         Next
                         If dicRenamed.Count = 0 Then Return "No block definition in common with the source drawing."
                         For Each sRenamed As String In dicRenamed.Keys
                             FindBlock(oDoc, dicRenamed(sRenamed)).Name = sRenamed
                         Next
                         oSource.CopyObjects(colSourceBlocks.ToArray, oDoc.Blocks)

                         For Each oLayout As Object In oDoc.Layouts
                             If Not If(oLayout.ModelType, m_frm.chkReplaceBlocks_ModelSpace.Checked, m_frm.chkReplaceBlocks_AllPaperSpaces.Checked) Then Continue For
                             Dim oSpace As Object = oLayout.Block
                             For Each oRef As Object In BlockReferences(oSpace)
                                 If Not dicRenamed.ContainsKey(oRef.Name) Then Continue For
                                 Dim oNew As Object = oSpace.InsertBlock(oRef.InsertionPoint, dicRenamed(oRef.Name), oRef.XScaleFactor, oRef.YScaleFactor, oRef.ZScaleFactor, oRef.Rotation)
                                 oNew.Layer = oRef.Layer
                                 If oNew.HasAttributes Then
                                     For Each oAttribute As Object In oNew.GetAttributes
                                         If m_frm.radReplaceBlocks_EmptyAttributesValues.Checked Then
                                             oAttribute.TextString = ""
                                         ElseIf m_frm.radReplaceBlocks_PreserveExistingAttValues.Checked AndAlso oRef.HasAttributes Then
                                             For Each oOld As Object In oRef.GetAttributes
                                                 If String.Equals(oOld.TagString, oAttribute.TagString, StringComparison.OrdinalIgnoreCase) Then oAttribute.TextString = oOld.TextString
                                             Next
                                         End If
                                     Next
                                 End If
                                 If m_frm.chkReplaceBlocks_PreserveDynamicPropValues.Checked AndAlso oRef.IsDynamicBlock AndAlso oNew.IsDynamicBlock Then
                                     For Each oOld As Object In oRef.GetDynamicBlockProperties
                                         Dim oProperty As Object = DynamicProperty(oNew, oOld.PropertyName)
                                         If oProperty IsNot Nothing AndAlso Not oProperty.ReadOnly Then oProperty.Value = oOld.Value
                                     Next
                                 End If
                                 AddBatchResult(oDoc.FullName, oLayout.Name, oNew.Name, oRef.Handle, oNew.Handle)
                                 If m_frm.chkReplaceBlocks_DeleteMatchedReferences.Checked Then oRef.Delete()
                             Next
                         Next

                         ' A renamed definition still inserted somewhere can't be deleted: it stays.
                         Dim sStatus As String = "Done."
                         If m_frm.chkReplaceBlocks_DeleteMatchedDefinitions.Checked Then
                             For Each sRenamed As String In dicRenamed.Keys
                                 Try
                                     FindBlock(oDoc, sRenamed).Delete()
                                 Catch ex As Exception
                                     sStatus &= " " & sRenamed & " kept: " & ex.Message
                                 End Try
                             Next
                         End If
                         oDoc.Save()
                         Return sStatus
                     End Function)
    End Sub

    ''' <summary>
    ''' Moves the block references of the active space into one vertical column in alphabetical
    ''' order of their names, each right below the extents of the one before, the column's top left
    ''' corner at the top left corner of their extents together.
    ''' </summary>
    Public Sub StartBatch_Arrange_Blocks()
        NewBatchResults("Path and File Name", "Block Name", "Handle", "Old Insertion Point", "New Insertion Point")
        ProcessFiles(Function(oDoc, drFile)
                         Dim colRefs As List(Of Object) = BlockReferences(ActiveSpaceBlock(oDoc)).OrderBy(Function(o) CStr(o.Name), StringComparer.OrdinalIgnoreCase).ToList
                         If colRefs.Count = 0 Then Return "No block references in the active space."
                         Dim colMin As New List(Of Double())
                         Dim colMax As New List(Of Double())
                         For Each oRef As Object In colRefs
                             Dim dMin() As Double = Nothing
                             Dim dMax() As Double = Nothing
                             GetExtents(oRef, dMin, dMax)
                             colMin.Add(dMin)
                             colMax.Add(dMax)
                         Next
                         Dim dX As Double = colMin.Min(Function(d) d(0))
                         Dim dY As Double = colMax.Max(Function(d) d(1))
                         For i As Integer = 0 To colRefs.Count - 1
                             Dim sOld As String = PointText(colRefs(i).InsertionPoint)
                             colRefs(i).Move(New Double() {colMin(i)(0), colMax(i)(1), 0}, New Double() {dX, dY, 0})
                             dY -= colMax(i)(1) - colMin(i)(1)
                             AddBatchResult(oDoc.FullName, colRefs(i).Name, colRefs(i).Handle, sOld, PointText(colRefs(i).InsertionPoint))
                         Next
                         oDoc.Save()
                         Return "Done."
                     End Function)
    End Sub

    ''' <summary>
    ''' Inserts every block definition (no layouts, no xrefs, no anonymous ones when asked) into the
    ''' active space, in a vertical column from the origin down, the chosen offset between them,
    ''' with its name as a text to its right when asked. When asked, a dynamic block is inserted
    ''' once in each state of its first settable property with a list of values, in a row at the
    ''' states offset, each with the state's name as a text under it when asked.
    ''' </summary>
    Public Sub StartBatch_Insert_All_Blocks()
        Dim dOffset As Double = CDbl(m_frm.txtInsertAllBlocks_OffsetBetweenBlocks.Text)
        Dim dNameOffset As Double = CDbl(m_frm.txtInsertAllBlocks_OffsetBetweenBlocksAndBlocksNames.Text)
        Dim dNameHeight As Double = CDbl(m_frm.txtInsertAllBlocks_Height_BlockName.Text)
        Dim dStatesOffset As Double = CDbl(m_frm.txtInsertAllBlocks_OffsetBetweenDynamicBlocksStates.Text)
        Dim dStateHeight As Double = CDbl(m_frm.txtInsertAllBlocks_Height_BlockState.Text)
        NewBatchResults("Path and File Name", "Block Name", "Insertion Point", "Handle")
        ProcessFiles(Function(oDoc, drFile)
                         Dim oSpace As Object = ActiveSpaceBlock(oDoc)
                         Dim colNames As New List(Of String)
                         For Each oBlock As Object In oDoc.Blocks
                             If oBlock.IsLayout OrElse oBlock.IsXRef Then Continue For
                             If m_frm.chkInsertAllBlocks_SkipStarBlocks.Checked AndAlso CStr(oBlock.Name).StartsWith("*") Then Continue For
                             colNames.Add(oBlock.Name)
                         Next
                         Dim dY As Double = 0
                         For Each sName As String In colNames
                             Dim oRef As Object = oSpace.InsertBlock(New Double() {0, 0, 0}, sName, 1, 1, 1, 0)
                             Dim oStates As Object = Nothing
                             If m_frm.chkInsertAllBlocks_InsertDynamicBlocksInAllTheirStates.Checked AndAlso oRef.IsDynamicBlock Then
                                 For Each oProperty As Object In oRef.GetDynamicBlockProperties
                                     If oStates Is Nothing AndAlso Not oProperty.ReadOnly AndAlso UBound(oProperty.AllowedValues) >= 0 Then oStates = oProperty
                                 Next
                             End If
                             Dim oValues() As Object = If(oStates Is Nothing, New Object() {Nothing}, CType(oStates.AllowedValues, Object()))
                             Dim dX As Double = 0
                             Dim dBottom As Double = dY
                             For i As Integer = 0 To oValues.Length - 1
                                 If i > 0 Then oRef = oSpace.InsertBlock(New Double() {0, 0, 0}, sName, 1, 1, 1, 0)
                                 If oStates IsNot Nothing Then DynamicProperty(oRef, oStates.PropertyName).Value = oValues(i)
                                 Dim dMin() As Double = Nothing
                                 Dim dMax() As Double = Nothing
                                 GetExtents(oRef, dMin, dMax)
                                 ' Its top left corner goes to (dX, dY).
                                 oRef.Move(New Double() {dMin(0), dMax(1), 0}, New Double() {dX, dY, 0})
                                 dBottom = Math.Min(dBottom, dY - (dMax(1) - dMin(1)))
                                 If oStates IsNot Nothing AndAlso m_frm.chkInsertAllBlocks_InsertDynStatesNames.Checked Then
                                     oSpace.AddText(CStr(oValues(i)), New Double() {dX, dY - (dMax(1) - dMin(1)) - dStateHeight, 0}, dStateHeight)
                                     dBottom = Math.Min(dBottom, dY - (dMax(1) - dMin(1)) - dStateHeight)
                                 End If
                                 dX += dMax(0) - dMin(0) + dStatesOffset
                                 AddBatchResult(oDoc.FullName, sName, PointText(oRef.InsertionPoint), oRef.Handle)
                             Next
                             If m_frm.chkInsertAllBlocks_InsertTextWithBlockNames.Checked Then
                                 oSpace.AddText(sName, New Double() {dX - dStatesOffset + dNameOffset, dBottom, 0}, dNameHeight)
                             End If
                             dY = dBottom - dOffset
                         Next
                         oDoc.Save()
                         Return "Done."
                     End Function)
    End Sub

    ''' <summary>The dynamic property of that name of a block reference; Nothing when it has none.</summary>
    Private Function DynamicProperty(ByVal oRef As Object, ByVal sName As String) As Object
        For Each oProperty As Object In oRef.GetDynamicBlockProperties
            If oProperty.PropertyName = sName Then Return oProperty
        Next
        Return Nothing
    End Function

    ''' <summary>The block definition of that name (any case); Nothing when the drawing has none.</summary>
    Private Function FindBlock(ByVal oDoc As Object, ByVal sName As String) As Object
        For Each oBlock As Object In oDoc.Blocks
            If String.Equals(CStr(oBlock.Name), sName, StringComparison.OrdinalIgnoreCase) Then Return oBlock
        Next
        Return Nothing
    End Function

    ''' <summary>The block references among the entities of a space or block.</summary>
    Private Function BlockReferences(ByVal oSpace As Object) As List(Of Object)
        Dim colRefs As New List(Of Object)
        For Each oEntity As Object In oSpace
            If oEntity.ObjectName = "AcDbBlockReference" Then colRefs.Add(oEntity)
        Next
        Return colRefs
    End Function

    Private Function ActiveSpaceBlock(ByVal oDoc As Object) As Object
        If oDoc.ActiveSpace = acModelSpace Then Return oDoc.ModelSpace
        Return oDoc.PaperSpace
    End Function

    ''' <summary>An entity's extents; a reference to an empty block has none: its insertion point
    ''' stands for them.</summary>
    Private Sub GetExtents(ByVal oEntity As Object, ByRef dMin() As Double, ByRef dMax() As Double)
        Dim oMin As Object = Nothing
        Dim oMax As Object = Nothing
        Try
            oEntity.GetBoundingBox(oMin, oMax)
        Catch ex As Exception
            oMin = oEntity.InsertionPoint
            oMax = oMin
        End Try
        dMin = CType(oMin, Double())
        dMax = CType(oMax, Double())
    End Sub

    Private Function PointText(ByVal oPoint As Object) As String
        Return String.Join(", ", CType(oPoint, Double()).Select(Function(d) Math.Round(d, 6).ToString))
    End Function

End Class
