' Stand-in for AutoCAD's ActiveX object model (AutoCAD can't be had here): block definitions and
' the entities in them. A block is a BLOCK..ENDBLK run of the drawing's BLOCKS section; the
' entities of *Model_Space are those of ENTITIES without 67=1, those of *Paper_Space (the active
' layout) those with 67=1 (see DxfDrawing.BlockEntities).

Partial Public Class AcadBlocks
    Implements IEnumerable

    Private ReadOnly m_oDoc As AcadDocument

    Friend Sub New(ByVal oDoc As AcadDocument)
        m_oDoc = oDoc
    End Sub

    Private Function List() As List(Of AcadBlock)
        Return m_oDoc.Drawing.BlockHeads.Select(Function(o) New AcadBlock(m_oDoc, o.GetValue(2))).ToList
    End Function

    Public ReadOnly Property Count() As Integer
        Get
            Return m_oDoc.Drawing.BlockHeads.Count
        End Get
    End Property

    ''' <summary>A block by index (from 0) or by name.</summary>
    Public Function Item(ByVal Index As Object) As AcadBlock
        If TypeOf Index Is String Then
            Return List.First(Function(b) String.Equals(b.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
        End If
        Return List()(CInt(Index))
    End Function

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return List().GetEnumerator
    End Function

End Class

Partial Public Class AcadBlock
    Implements IEnumerable

    Friend ReadOnly Document As AcadDocument
    Private m_sName As String

    Friend Sub New(ByVal oDoc As AcadDocument, ByVal sName As String)
        Document = oDoc
        m_sName = sName
    End Sub

    ''' <summary>The BLOCK object; Nothing for *Model_Space/*Paper_Space in a DXF without them.</summary>
    Friend ReadOnly Property Head() As DxfObject
        Get
            Return Document.Drawing.BlockHeads.Find(Function(o) String.Equals(o.GetValue(2), m_sName, StringComparison.OrdinalIgnoreCase))
        End Get
    End Property

    Public Property Name() As String
        Get
            Return m_sName
        End Get
        Set(ByVal value As String)
            Rename(value)
        End Set
    End Property

    Public ReadOnly Property IsLayout() As Boolean
        Get
            Return m_sName.StartsWith("*Model_Space", StringComparison.OrdinalIgnoreCase) OrElse m_sName.StartsWith("*Paper_Space", StringComparison.OrdinalIgnoreCase)
        End Get
    End Property

    ''' <summary>Block flag 4: an external reference.</summary>
    Public ReadOnly Property IsXRef() As Boolean
        Get
            Return Head IsNot Nothing AndAlso (CInt(Val(Head.GetValue(70))) And 4) <> 0
        End Get
    End Property

    Friend Function Entities() As List(Of AcadEntity)
        Return Document.Drawing.BlockEntities(m_sName).Select(Function(o) New AcadEntity(Me, o)).ToList
    End Function

    Public ReadOnly Property Count() As Integer
        Get
            Return Document.Drawing.BlockEntities(m_sName).Count
        End Get
    End Property

    Public Function Item(ByVal Index As Object) As AcadEntity
        Return Entities()(CInt(Index))
    End Function

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Entities().GetEnumerator
    End Function

End Class

Partial Public Class AcadEntity

    Friend ReadOnly Block As AcadBlock
    ''' <summary>The entity's DXF object (its ATTRIB/VERTEX/SEQEND follow it in the same list).</summary>
    Friend ReadOnly Entity As DxfObject

    Friend Sub New(ByVal oBlock As AcadBlock, ByVal oEntity As DxfObject)
        Block = oBlock
        Entity = oEntity
    End Sub

    ''' <summary>AutoCAD's class name: the last subclass marker (AcDbText, AcDbBlockReference...),
    ''' or for a DXF without markers a name made from the type.</summary>
    Public ReadOnly Property ObjectName() As String
        Get
            Dim oMarker As DxfPair = Entity.Pairs.LastOrDefault(Function(p) p.Code = 100 AndAlso p.Value <> "AcDbEntity")
            If oMarker IsNot Nothing Then Return oMarker.Value
            Select Case Entity.Type
                Case "INSERT" : Return "AcDbBlockReference"
                Case "LWPOLYLINE" : Return "AcDbPolyline"
                Case "POLYLINE" : Return "AcDb2dPolyline"
                Case "ATTDEF" : Return "AcDbAttributeDefinition"
                Case "MTEXT" : Return "AcDbMText"
                Case Else : Return "AcDb" & StrConv(Entity.Type, VbStrConv.ProperCase)
            End Select
        End Get
    End Property

    Public ReadOnly Property Handle() As String
        Get
            Return Entity.Handle
        End Get
    End Property

    Public Property Layer() As String
        Get
            Return Entity.GetValue(8)
        End Get
        Set(ByVal value As String)
            Entity.SetValue(8, value)
        End Set
    End Property

    ''' <summary>Removes the entity with its attributes/vertices and SEQEND.</summary>
    Public Sub Delete()
        Dim iStart, iEnd As Integer
        Dim oList As List(Of DxfObject) = Block.Document.Drawing.BlockRange(Block.Name, iStart, iEnd)
        For Each o As DxfObject In DxfDrawing.EntityChain(oList, Entity)
            oList.Remove(o)
        Next
    End Sub

End Class
