' Stand-in for AutoCAD's ActiveX object model (AutoCAD can't be had here): what the block tools
' call - renaming a block definition (its references follow), inserting block references, moving
' entities and their extents, the active space, and copying block definitions into another open
' drawing.
' Extents are in the XY plane, from the geometry the DXF groups hold: LINE, CIRCLE, ARC,
' TEXT/ATTRIB, LWPOLYLINE and INSERT (its block's entities placed by the reference, with its
' visible attributes); of any other entity its first point (10/20) only. There are no fonts here:
' a character is taken as wide as the text is high. Dynamic blocks: AcadDynamicBlocks.vb.

Imports System.Globalization
Imports System.Runtime.InteropServices

Partial Public Class AcadBlocks

    Friend ReadOnly Property Document() As AcadDocument
        Get
            Return m_oDoc
        End Get
    End Property

End Class

Partial Public Class AcadBlock

    ''' <summary>The new name goes into the BLOCK (2 and 3), its BLOCK_RECORD and every INSERT of
    ''' the block, in the spaces and inside other blocks.</summary>
    Friend Sub Rename(ByVal sNewName As String)
        Dim oDrawing As DxfDrawing = Document.Drawing
        Dim oHead As DxfObject = Head
        For Each oRecord As DxfObject In oDrawing.TableEntries("BLOCK_RECORD").Where(Function(o) IsThisName(o.GetValue(2)))
            oRecord.SetValue(2, sNewName)
        Next
        For Each oInsert As DxfObject In oDrawing.Section("ENTITIES").Objects.Concat(oDrawing.Section("BLOCKS").Objects) _
                                               .Where(Function(o) o.Type = "INSERT" AndAlso IsThisName(o.GetValue(2)))
            oInsert.SetValue(2, sNewName)
        Next
        oHead.SetValue(2, sNewName)
        If oHead.IndexOf(3) >= 0 Then oHead.SetValue(3, sNewName)
        m_sName = sNewName
    End Sub

    Private Function IsThisName(ByVal sName As String) As Boolean
        Return String.Equals(sName, m_sName, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>The layer new entities go on ($CLAYER).</summary>
    Private Function CurrentLayer() As String
        Dim oLayer As List(Of DxfPair) = Document.Drawing.HeaderVariable("$CLAYER")
        Return If(oLayer Is Nothing, "0", oLayer(0).Value)
    End Function

    ''' <summary>Adds a new entity (handle, layer) to this block and returns it.</summary>
    Private Function AddNew(ByVal sType As String, ByVal sLayer As String, ByVal ParamArray oPairs() As DxfPair) As DxfObject
        Dim oNew As New DxfObject(sType)
        oNew.Pairs.AddRange({New DxfPair(5, Document.Drawing.NewHandle), New DxfPair(100, "AcDbEntity"), New DxfPair(8, sLayer)})
        oNew.Pairs.AddRange(oPairs)
        Document.Drawing.AddEntity(m_sName, {oNew})
        Return oNew
    End Function

    Private Shared Function Pair(ByVal iCode As Integer, ByVal dValue As Double) As DxfPair
        Return New DxfPair(iCode, dValue.ToString("R", CultureInfo.InvariantCulture))
    End Function

    ''' <summary>A reference to block Name, with an ATTRIB for each attribute definition of the block
    ''' that is not constant, holding its default value. Rotation in radians.</summary>
    Public Function InsertBlock(ByVal InsertionPoint As Object, ByVal Name As String, ByVal Xscale As Double, ByVal Yscale As Double,
                                ByVal ZScale As Double, ByVal Rotation As Double, Optional ByVal Password As Object = Nothing) As AcadEntity
        Dim oDef As AcadBlock = Document.Blocks.Item(Name)
        Dim dAt() As Double = {CDbl(InsertionPoint(0)), CDbl(InsertionPoint(1)), CDbl(InsertionPoint(2))}
        Dim oInsert As DxfObject = AddNew("INSERT", CurrentLayer, New DxfPair(100, "AcDbBlockReference"), New DxfPair(2, oDef.Name),
                                          Pair(10, dAt(0)), Pair(20, dAt(1)), Pair(30, dAt(2)), Pair(41, Xscale), Pair(42, Yscale), Pair(43, ZScale),
                                          Pair(50, Rotation * 180 / Math.PI))
        Dim oAttDefs As List(Of DxfObject) = Document.Drawing.BlockEntities(oDef.Name).FindAll(Function(o) o.Type = "ATTDEF" AndAlso (CInt(Num(o, 70, 0)) And 2) = 0)
        If oAttDefs.Count = 0 Then Return New AcadEntity(Me, oInsert)
        oInsert.SetValue(66, "1", "AcDbBlockReference")
        For Each oAttDef As DxfObject In oAttDefs
            Dim dPoint() As Double = AcadEntity.Place(New Double() {Num(oAttDef, 10, 0), Num(oAttDef, 20, 0)}, oDef.Head, oInsert)
            AddNew("ATTRIB", oAttDef.GetValue(8), New DxfPair(100, "AcDbText"), Pair(10, dPoint(0)), Pair(20, dPoint(1)), Pair(30, dAt(2)),
                   Pair(40, Num(oAttDef, 40, 1) * Math.Abs(Yscale)), New DxfPair(1, oAttDef.GetValue(1)), Pair(50, Num(oAttDef, 50, 0) + Rotation * 180 / Math.PI),
                   New DxfPair(100, "AcDbAttribute"), New DxfPair(2, oAttDef.GetValue(2)), New DxfPair(70, oAttDef.GetValue(70)))
        Next
        AddNew("SEQEND", oInsert.GetValue(8))
        Return New AcadEntity(Me, oInsert)
    End Function

    Friend Shared Function Num(ByVal o As DxfObject, ByVal iCode As Integer, ByVal dDefault As Double) As Double
        Dim sValue As String = o.GetValue(iCode).Trim
        Return If(sValue = "", dDefault, Double.Parse(sValue, CultureInfo.InvariantCulture))
    End Function

End Class

Partial Public Class AcadEntity

    ''' <summary>Moves the entity (with its attributes or vertices) by ToPoint - FromPoint.</summary>
    Public Sub Move(ByVal FromPoint As Object, ByVal ToPoint As Object)
        Dim dDelta() As Double = {CDbl(ToPoint(0)) - CDbl(FromPoint(0)), CDbl(ToPoint(1)) - CDbl(FromPoint(1)), CDbl(ToPoint(2)) - CDbl(FromPoint(2))}
        Dim iStart, iEnd As Integer
        For Each o As DxfObject In DxfDrawing.EntityChain(Block.Document.Drawing.BlockRange(Block.Name, iStart, iEnd), Entity)
            ' 11/21/31 is a second point only for these; elsewhere it may be a direction.
            Dim bSecondPoint As Boolean = o.Type = "LINE" OrElse o.Type = "TEXT" OrElse o.Type = "ATTRIB"
            For Each p As DxfPair In o.Pairs
                If p.Code = 10 OrElse p.Code = 20 OrElse p.Code = 30 OrElse (bSecondPoint AndAlso (p.Code = 11 OrElse p.Code = 21 OrElse p.Code = 31)) Then
                    p.Value = (Double.Parse(p.Value, CultureInfo.InvariantCulture) + dDelta(p.Code \ 10 - 1)).ToString("R", CultureInfo.InvariantCulture)
                End If
            Next
        Next
    End Sub

    ''' <summary>The corners of the entity's extents (Z is 0); fails, as AutoCAD does, for an entity
    ''' without extents (a reference to an empty block).</summary>
    Public Sub GetBoundingBox(ByRef MinPoint As Object, ByRef MaxPoint As Object)
        Dim iStart, iEnd As Integer
        Dim colPoints As List(Of Double()) = Outline(Block.Document.Drawing, Block.Document.Drawing.BlockRange(Block.Name, iStart, iEnd), Entity)
        If colPoints.Count = 0 Then Throw New COMException("Null extents")
        MinPoint = New Double() {colPoints.Min(Function(p) p(0)), colPoints.Min(Function(p) p(1)), 0}
        MaxPoint = New Double() {colPoints.Max(Function(p) p(0)), colPoints.Max(Function(p) p(1)), 0}
    End Sub

    ''' <summary>Points whose extents are the entity's, in the coordinates of the block it is in
    ''' (oList is the list holding it).</summary>
    Private Shared Function Outline(ByVal oDrawing As DxfDrawing, ByVal oList As List(Of DxfObject), ByVal o As DxfObject) As List(Of Double())
        Dim dX As Double = AcadBlock.Num(o, 10, 0)
        Dim dY As Double = AcadBlock.Num(o, 20, 0)
        Dim colPoints As New List(Of Double())
        Select Case o.Type
            Case "LINE"
                colPoints.Add({dX, dY})
                colPoints.Add({AcadBlock.Num(o, 11, 0), AcadBlock.Num(o, 21, 0)})
            Case "CIRCLE"
                Dim dR As Double = AcadBlock.Num(o, 40, 0)
                colPoints.Add({dX - dR, dY - dR})
                colPoints.Add({dX + dR, dY + dR})
            Case "ARC"
                ' Its ends and the quarter points it passes (angles in degrees, counterclockwise).
                Dim dR As Double = AcadBlock.Num(o, 40, 0)
                Dim dStart As Double = AcadBlock.Num(o, 50, 0)
                Dim dEnd As Double = AcadBlock.Num(o, 51, 360)
                If dEnd < dStart Then dEnd += 360
                For Each dAngle As Double In {dStart, dEnd}.Concat(Enumerable.Range(0, 8).Select(Function(i) i * 90.0).Where(Function(d) d > dStart AndAlso d < dEnd))
                    colPoints.Add({dX + dR * Math.Cos(dAngle * Math.PI / 180), dY + dR * Math.Sin(dAngle * Math.PI / 180)})
                Next
            Case "TEXT", "ATTRIB"
                If o.Type = "ATTRIB" AndAlso (CInt(AcadBlock.Num(o, 70, 0)) And 1) <> 0 Then Return colPoints
                Dim dH As Double = AcadBlock.Num(o, 40, 1)
                Dim dW As Double = o.GetValue(1).Length * dH
                Dim dA As Double = AcadBlock.Num(o, 50, 0) * Math.PI / 180
                For Each dCorner() As Double In {New Double() {0, 0}, New Double() {dW, 0}, New Double() {0, dH}, New Double() {dW, dH}}
                    colPoints.Add({dX + dCorner(0) * Math.Cos(dA) - dCorner(1) * Math.Sin(dA), dY + dCorner(0) * Math.Sin(dA) + dCorner(1) * Math.Cos(dA)})
                Next
            Case "LWPOLYLINE"
                For Each p As DxfPair In o.Pairs
                    If p.Code = 10 Then dX = Double.Parse(p.Value, CultureInfo.InvariantCulture)
                    If p.Code = 20 Then colPoints.Add({dX, Double.Parse(p.Value, CultureInfo.InvariantCulture)})
                Next
            Case "INSERT"
                Dim iStart, iEnd As Integer
                Dim oBlockList As List(Of DxfObject) = oDrawing.BlockRange(o.GetValue(2), iStart, iEnd)
                For i As Integer = iStart To iEnd - 1
                    If DxfDrawing.IsSubEntity(oBlockList(i)) OrElse oBlockList(i).Type = "ATTDEF" Then Continue For
                    colPoints.AddRange(Outline(oDrawing, oBlockList, oBlockList(i)).Select(Function(p) Place(p, oBlockList(iStart - 1), o)))
                Next
                For Each oAttrib As DxfObject In DxfDrawing.EntityChain(oList, o).Where(Function(a) a.Type = "ATTRIB")
                    colPoints.AddRange(Outline(oDrawing, oList, oAttrib))
                Next
            Case Else
                colPoints.Add({dX, dY})
        End Select
        Return colPoints
    End Function

    ''' <summary>A point of block oHead's definition placed by reference oInsert: moved off the
    ''' base point, scaled, rotated, moved to the insertion point.</summary>
    Friend Shared Function Place(ByVal dPoint() As Double, ByVal oHead As DxfObject, ByVal oInsert As DxfObject) As Double()
        Dim dX As Double = (dPoint(0) - AcadBlock.Num(oHead, 10, 0)) * AcadBlock.Num(oInsert, 41, 1)
        Dim dY As Double = (dPoint(1) - AcadBlock.Num(oHead, 20, 0)) * AcadBlock.Num(oInsert, 42, 1)
        Dim dA As Double = AcadBlock.Num(oInsert, 50, 0) * Math.PI / 180
        Return {AcadBlock.Num(oInsert, 10, 0) + dX * Math.Cos(dA) - dY * Math.Sin(dA), AcadBlock.Num(oInsert, 20, 0) + dX * Math.Sin(dA) + dY * Math.Cos(dA)}
    End Function

End Class

Partial Public Class AcadDocument

    ''' <summary>AcActiveSpace: acModelSpace (1) when TILEMODE is 1 or absent, else acPaperSpace (0).</summary>
    Public ReadOnly Property ActiveSpace() As Integer
        Get
            Dim oTile As List(Of DxfPair) = Drawing.HeaderVariable("$TILEMODE")
            Return If(oTile Is Nothing OrElse oTile(0).Value.Trim <> "0", 1, 0)
        End Get
    End Property

    ''' <summary>Copies block definitions of this drawing into Owner, the Blocks of another open
    ''' drawing, with the blocks they insert; a name that drawing already has is not copied again.
    ''' Returns the blocks in the other drawing.</summary>
    Public Function CopyObjects(ByVal Objects As Object, Optional ByVal Owner As Object = Nothing, Optional ByRef IdPairs As Object = Nothing) As Object
        Dim oTarget As AcadDocument = DirectCast(Owner, AcadBlocks).Document
        Dim colCopies As New List(Of Object)
        For Each oBlock As AcadBlock In DirectCast(Objects, IEnumerable)
            colCopies.Add(CopyBlock(oBlock.Name, oTarget))
        Next
        Return colCopies.ToArray
    End Function

    ''' <summary>Copies the BLOCK..ENDBLK run with new handles, and a BLOCK_RECORD for it when the
    ''' other drawing has that table (owner pointers follow).</summary>
    Private Function CopyBlock(ByVal sName As String, ByVal oTarget As AcadDocument) As AcadBlock
        Dim oDrawing As DxfDrawing = oTarget.Drawing
        If oDrawing.BlockHeads.Exists(Function(o) String.Equals(o.GetValue(2), sName, StringComparison.OrdinalIgnoreCase)) Then Return New AcadBlock(oTarget, sName)
        Dim oTables As List(Of DxfObject) = oDrawing.Section("TABLES").Objects
        Dim iTable As Integer = oTables.FindIndex(Function(o) o.Type = "TABLE" AndAlso o.GetValue(2) = "BLOCK_RECORD")
        Dim sRecord As String = Nothing
        If iTable >= 0 Then
            Dim oRecord As New DxfObject("BLOCK_RECORD")
            oRecord.Pairs.AddRange({New DxfPair(5, oDrawing.NewHandle), New DxfPair(330, oTables(iTable).Handle), New DxfPair(100, "AcDbSymbolTableRecord"),
                                    New DxfPair(100, "AcDbBlockTableRecord"), New DxfPair(2, sName)})
            oTables.Insert(oTables.FindIndex(iTable, Function(o) o.Type = "ENDTAB"), oRecord)
            sRecord = oRecord.Handle
            Drawing.CopyVisibilityParameters(sName, oDrawing, sRecord)
        End If
        Dim iStart, iEnd As Integer
        Dim oList As List(Of DxfObject) = Drawing.BlockRange(sName, iStart, iEnd)
        Dim colNested As New List(Of String)
        Dim sInsert As String = Nothing
        For i As Integer = iStart - 1 To Math.Min(iEnd, oList.Count - 1)
            Dim oCopy As New DxfObject(oList(i).Type)
            For Each p As DxfPair In oList(i).Pairs.Skip(1)
                oCopy.Pairs.Add(New DxfPair(p.Code, If(p.Code = 5, oDrawing.NewHandle, p.Value)))
            Next
            If sRecord IsNot Nothing AndAlso oCopy.IndexOf(330) >= 0 Then
                oCopy.SetValue(330, If(oCopy.Type = "ATTRIB" OrElse oCopy.Type = "SEQEND", sInsert, sRecord))
            End If
            If oCopy.Type = "INSERT" Then
                sInsert = oCopy.Handle
                colNested.Add(oCopy.GetValue(2))
            End If
            oDrawing.Section("BLOCKS").Objects.Add(oCopy)
        Next
        For Each sNested As String In colNested
            CopyBlock(sNested, oTarget)
        Next
        Return New AcadBlock(oTarget, sName)
    End Function

End Class
