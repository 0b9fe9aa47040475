' Stand-in for AutoCAD's ActiveX object model (AutoCAD can't be had here): the drawing tools.
' PurgeAll and AuditInfo work on the drawing's DXF objects; an entity's extended data is the run of
' groups from its first 1001 (application name) on; page setups are the PLOTSETTINGS objects of
' the OBJECTS section, each named in the ACAD_PLOTSETTINGS dictionary (group 3 name, 350 handle).

Partial Public Class AcadDocument

    ''' <summary>Removes, in one pass, the block definitions no block reference uses and no object
    ''' points to (a dimension style's arrow block), and the layers no object is on or names in its
    ''' extended data, as the drawing is now: what only a removed block used goes next time.
    ''' Layout and anonymous blocks (*...), external references, layer 0, Defpoints and the
    ''' current layer stay.</summary>
    Public Sub PurgeAll()
        Dim oBlocks As List(Of DxfObject) = Drawing.Section("BLOCKS").Objects
        Dim oTables As List(Of DxfObject) = Drawing.Section("TABLES").Objects
        Dim oAll As List(Of DxfObject) = Drawing.Section("ENTITIES").Objects.Concat(oBlocks).ToList
        Dim oUsedBlocks As New HashSet(Of String)(oAll.Where(Function(o) o.Type = "INSERT").Select(Function(o) o.GetValue(2)), StringComparer.OrdinalIgnoreCase)
        Dim oUsedLayers As New HashSet(Of String)(oAll.SelectMany(Function(o) o.Pairs).Where(Function(p) p.Code = 8 OrElse p.Code = 1003).Select(Function(p) p.Value), StringComparer.OrdinalIgnoreCase) From {"0", "Defpoints"}
        Dim oPointed As New HashSet(Of String)(Drawing.Sections.SelectMany(Function(x) x.Objects).SelectMany(Function(o) o.Pairs).Where(Function(p) p.Code >= 340 AndAlso p.Code <= 349).Select(Function(p) p.Value), StringComparer.OrdinalIgnoreCase)
        Dim oCurrent As List(Of DxfPair) = Drawing.HeaderVariable("$CLAYER")
        If oCurrent IsNot Nothing Then oUsedLayers.Add(oCurrent(0).Value)

        For Each oHead As DxfObject In Drawing.BlockHeads
            Dim sName As String = oHead.GetValue(2)
            Dim oRecord As DxfObject = Drawing.TableEntries("BLOCK_RECORD").Find(Function(o) String.Equals(o.GetValue(2), sName, StringComparison.OrdinalIgnoreCase))
            If sName.StartsWith("*") OrElse (CInt(Val(oHead.GetValue(70))) And (4 Or 16)) <> 0 OrElse oUsedBlocks.Contains(sName) Then Continue For
            If oRecord IsNot Nothing AndAlso oPointed.Contains(oRecord.Handle) Then Continue For
            Dim iStart As Integer = oBlocks.IndexOf(oHead)
            oBlocks.RemoveRange(iStart, oBlocks.FindIndex(iStart, Function(o) o.Type = "ENDBLK") - iStart + 1)
            oTables.Remove(oRecord)
        Next
        For Each oLayer As DxfObject In Drawing.TableEntries("LAYER")
            If (CInt(Val(oLayer.GetValue(70))) And 16) = 0 AndAlso Not oUsedLayers.Contains(oLayer.GetValue(2)) Then oTables.Remove(oLayer)
        Next
    End Sub

    ''' <summary>Checks the objects of ENTITIES and BLOCKS: a block reference to a block that is
    ''' not defined, an object on a layer the layer table lacks. With FixErr the reference is erased
    ''' (with its attributes) and the object put on layer 0; without it nothing changes (AutoCAD
    ''' would only report them, and the stand-in keeps no report).</summary>
    Public Sub AuditInfo(ByVal FixErr As Boolean)
        If Not FixErr Then Exit Sub
        Dim oBlockNames As New HashSet(Of String)(Drawing.BlockHeads.Select(Function(o) o.GetValue(2)), StringComparer.OrdinalIgnoreCase)
        Dim oLayerNames As New HashSet(Of String)(Drawing.TableEntries("LAYER").Select(Function(o) o.GetValue(2)), StringComparer.OrdinalIgnoreCase)
        For Each oList As List(Of DxfObject) In {Drawing.Section("ENTITIES").Objects, Drawing.Section("BLOCKS").Objects}
            For Each o As DxfObject In oList.ToList
                If o.Type = "INSERT" AndAlso Not oBlockNames.Contains(o.GetValue(2)) Then
                    DxfDrawing.EntityChain(oList, o).ForEach(Sub(x) oList.Remove(x))
                ElseIf oLayerNames.Count > 0 AndAlso o.IndexOf(8) >= 0 AndAlso Not oLayerNames.Contains(o.GetValue(8)) Then
                    o.SetValue(8, "0")
                End If
            Next
        Next
    End Sub

    Public ReadOnly Property PlotConfigurations() As AcadPlotConfigurations
        Get
            Return New AcadPlotConfigurations(Me)
        End Get
    End Property

End Class

Partial Public Class AcadEntity

    ''' <summary>The entity's extended data of application AppName ("" for every application):
    ''' each application's 1001 item and then its items, a point (1010..1013 with its 1020.. and
    ''' 1030.. groups) as one Double(2). Both arrays stay Nothing when there is none.</summary>
    Public Sub GetXData(ByVal AppName As String, ByRef XDataType As Object, ByRef XDataValue As Object)
        Dim oTypes As New List(Of Short)
        Dim oValues As New List(Of Object)
        Dim oPairs As List(Of DxfPair) = Entity.Pairs
        Dim bTake As Boolean = False
        Dim i As Integer = oPairs.FindIndex(Function(p) p.Code = 1001)
        Do While i >= 0 AndAlso i < oPairs.Count
            Dim oPair As DxfPair = oPairs(i)
            If oPair.Code = 1001 Then bTake = AppName = "" OrElse String.Equals(oPair.Value, AppName, StringComparison.OrdinalIgnoreCase)
            If oPair.Code >= 1010 AndAlso oPair.Code <= 1013 Then
                Dim dPoint(2) As Double
                For j As Integer = 0 To 2
                    If i < oPairs.Count AndAlso oPairs(i).Code = oPair.Code + 10 * j Then
                        dPoint(j) = CDbl(AcadDocument.DxfValue(oPairs(i)))
                        i += 1
                    End If
                Next
                If bTake Then
                    oTypes.Add(CShort(oPair.Code))
                    oValues.Add(dPoint)
                End If
            Else
                If bTake Then
                    oTypes.Add(CShort(oPair.Code))
                    oValues.Add(AcadDocument.DxfValue(oPair))
                End If
                i += 1
            End If
        Loop
        If oTypes.Count = 0 Then Exit Sub
        XDataType = oTypes.ToArray
        XDataValue = oValues.ToArray
    End Sub

End Class

''' <summary>The drawing's page setups, in the order of the OBJECTS section.</summary>
Partial Public Class AcadPlotConfigurations

    Private ReadOnly m_oDoc As AcadDocument

    Friend Sub New(ByVal oDoc As AcadDocument)
        m_oDoc = oDoc
    End Sub

    Private Function List() As List(Of DxfObject)
        Return m_oDoc.Drawing.Section("OBJECTS").Objects.FindAll(Function(o) o.Type = "PLOTSETTINGS")
    End Function

    Public ReadOnly Property Count() As Integer
        Get
            Return List.Count
        End Get
    End Property

    Public Function Item(ByVal Index As Object) As AcadPlotConfiguration
        Return New AcadPlotConfiguration(List()(CInt(Index)))
    End Function

    ''' <summary>A new page setup with the plot device None, named in ACAD_PLOTSETTINGS (the
    ''' dictionary, and the root dictionary, made when the drawing has none).</summary>
    Public Function Add(ByVal Name As String, Optional ByVal ModelType As Object = False) As AcadPlotConfiguration
        Dim oDrawing As DxfDrawing = m_oDoc.Drawing
        Dim oObjects As List(Of DxfObject) = oDrawing.Section("OBJECTS").Objects
        Dim oRoot As DxfObject = oObjects.Find(Function(o) o.Type = "DICTIONARY")
        If oRoot Is Nothing Then
            oRoot = NewObject("DICTIONARY", "0", {New DxfPair(100, "AcDbDictionary"), New DxfPair(281, "1")})
            oObjects.Insert(0, oRoot)
        End If
        Dim iEntry As Integer = oRoot.Pairs.FindIndex(Function(p) p.Code = 3 AndAlso p.Value = "ACAD_PLOTSETTINGS")
        Dim oDictionary As DxfObject = If(iEntry < 0, Nothing, oDrawing.FindByHandle(oRoot.Pairs(iEntry + 1).Value))
        If oDictionary Is Nothing Then
            oDictionary = NewObject("DICTIONARY", oRoot.Handle, {New DxfPair(100, "AcDbDictionary"), New DxfPair(281, "1")})
            oRoot.Pairs.AddRange({New DxfPair(3, "ACAD_PLOTSETTINGS"), New DxfPair(350, oDictionary.Handle)})
            oObjects.Add(oDictionary)
        End If
        Dim oSettings As DxfObject = NewObject("PLOTSETTINGS", oDictionary.Handle, {
            New DxfPair(100, "AcDbPlotSettings"), New DxfPair(1, Name), New DxfPair(2, "None"), New DxfPair(4, ""), New DxfPair(6, ""),
            New DxfPair(40, "0.0"), New DxfPair(41, "0.0"), New DxfPair(42, "0.0"), New DxfPair(43, "0.0"), New DxfPair(44, "0.0"),
            New DxfPair(45, "0.0"), New DxfPair(46, "0.0"), New DxfPair(47, "0.0"), New DxfPair(48, "0.0"), New DxfPair(49, "0.0"),
            New DxfPair(140, "0.0"), New DxfPair(141, "0.0"), New DxfPair(142, "1.0"), New DxfPair(143, "1.0"),
            New DxfPair(70, If(CBool(ModelType), "1712", "688")), New DxfPair(72, "0"), New DxfPair(73, "0"), New DxfPair(74, "5"),
            New DxfPair(7, ""), New DxfPair(75, "16"), New DxfPair(147, "1.0"), New DxfPair(148, "0.0"), New DxfPair(149, "0.0")})
        oDictionary.Pairs.AddRange({New DxfPair(3, Name), New DxfPair(350, oSettings.Handle)})
        oObjects.Insert(oObjects.IndexOf(oDictionary) + 1, oSettings)
        Return New AcadPlotConfiguration(oSettings)
    End Function

    ''' <summary>An object with a new handle, owned by (and a reactor of) sOwner, then its groups.</summary>
    Private Function NewObject(ByVal sType As String, ByVal sOwner As String, ByVal oGroups() As DxfPair) As DxfObject
        Dim o As New DxfObject(sType)
        o.Pairs.Add(New DxfPair(5, m_oDoc.Drawing.NewHandle))
        If sOwner <> "0" Then o.Pairs.AddRange({New DxfPair(102, "{ACAD_REACTORS"), New DxfPair(330, sOwner), New DxfPair(102, "}")})
        o.Pairs.Add(New DxfPair(330, sOwner))
        o.Pairs.AddRange(oGroups)
        Return o
    End Function

End Class

''' <summary>A page setup: its PLOTSETTINGS object's AcDbPlotSettings groups (1 name, 2 plot
''' device, 4 media, 6 view, 7 plot style table, 40-49 and 140-149 margins, offsets and scale,
''' 70 flags with 1024 = model space, 72-78 units, rotation, plot type, scale and shading).</summary>
Partial Public Class AcadPlotConfiguration

    Friend ReadOnly Settings As DxfObject

    Friend Sub New(ByVal oSettings As DxfObject)
        Settings = oSettings
    End Sub

    Public ReadOnly Property Name() As String
        Get
            Return Settings.GetValue(1, "AcDbPlotSettings")
        End Get
    End Property

    Public ReadOnly Property ModelType() As Boolean
        Get
            Return (CInt(Val(Settings.GetValue(70, "AcDbPlotSettings"))) And 1024) <> 0
        End Get
    End Property

    ''' <summary>Takes every plot setting of the other page setup, its name included.</summary>
    Public Sub CopyFrom(ByVal SourceObject As AcadPlotConfiguration)
        Dim oSource As List(Of DxfPair) = SettingsGroups(SourceObject.Settings).Select(Function(p) New DxfPair(p.Code, p.Value)).ToList
        Dim oOwn As List(Of DxfPair) = SettingsGroups(Settings)
        Dim iAt As Integer = Settings.Pairs.IndexOf(oOwn(0))
        Settings.Pairs.RemoveRange(iAt, oOwn.Count)
        Settings.Pairs.InsertRange(iAt, oSource)
    End Sub

    ''' <summary>The groups after the "100 AcDbPlotSettings" marker, up to the next marker.</summary>
    Private Shared Function SettingsGroups(ByVal o As DxfObject) As List(Of DxfPair)
        Dim iStart As Integer = o.Pairs.FindIndex(Function(p) p.Code = 100 AndAlso p.Value = "AcDbPlotSettings") + 1
        Dim iEnd As Integer = o.Pairs.FindIndex(iStart, Function(p) p.Code = 100)
        Return o.Pairs.GetRange(iStart, If(iEnd < 0, o.Pairs.Count, iEnd) - iStart)
    End Function

End Class
