' Stand-in for AutoCAD's ActiveX object model (AutoCAD can't be had here): dynamic blocks, only
' their visibility states. A block is dynamic when a BLOCKVISIBILITYPARAMETER object of the OBJECTS
' section (subclass AcDbBlockVisibilityParameter: 301 its name, 303 each state's name) is owned,
' through its 330 owners (the evaluation graph, the extension dictionary whose ACAD_ENHANCEDBLOCK
' entry holds it), by the block's BLOCK_RECORD. A reference gets the read-only Origin property and
' a property per visibility parameter, whose allowed values are its states.
' Not modelled: AutoCAD keeps a reference's state in an anonymous copy of the block (the other
' states' entities hidden) and the reference's extension dictionary; the stand-in keeps it in the
' reference's XDATA (1001 parameter name, 1000 state), and a reference's extents are those of all
' the block's entities whatever its state. Other parameters (lookup, flip, stretch...) are ignored.

Imports System.Runtime.InteropServices

Partial Friend Class DxfDrawing

    ''' <summary>The BLOCKVISIBILITYPARAMETER objects whose owner chain reaches block sBlock's
    ''' BLOCK_RECORD.</summary>
    Public Function VisibilityParameters(ByVal sBlock As String) As List(Of DxfObject)
        Dim oRecord As DxfObject = TableEntries("BLOCK_RECORD").Find(Function(o) String.Equals(o.GetValue(2), sBlock, StringComparison.OrdinalIgnoreCase))
        If oRecord Is Nothing Then Return New List(Of DxfObject)
        Return Section("OBJECTS").Objects.FindAll(Function(o) o.Type = "BLOCKVISIBILITYPARAMETER" AndAlso IsOwnedBy(o, oRecord.Handle))
    End Function

    Private Function IsOwnedBy(ByVal o As DxfObject, ByVal sHandle As String) As Boolean
        Do While o IsNot Nothing AndAlso o.GetValue(330) <> ""
            If String.Equals(o.GetValue(330), sHandle, StringComparison.OrdinalIgnoreCase) Then Return True
            o = FindByHandle(o.GetValue(330))
        Loop
        Return False
    End Function

    ''' <summary>Copies block sBlock's visibility parameters into oTarget, owned there by its
    ''' BLOCK_RECORD sRecord directly (the dictionary and graph between are not copied).</summary>
    Public Sub CopyVisibilityParameters(ByVal sBlock As String, ByVal oTarget As DxfDrawing, ByVal sRecord As String)
        For Each oParameter As DxfObject In VisibilityParameters(sBlock)
            Dim oCopy As New DxfObject(oParameter.Type)
            oCopy.Pairs.AddRange(oParameter.Pairs.Skip(1).Select(Function(p) New DxfPair(p.Code, If(p.Code = 5, oTarget.NewHandle, If(p.Code = 330, sRecord, p.Value)))))
            oTarget.Section("OBJECTS").Objects.Add(oCopy)
        Next
    End Sub

End Class

Partial Public Class AcadEntity

    Public ReadOnly Property IsDynamicBlock() As Boolean
        Get
            Return Block.Document.Drawing.VisibilityParameters(Name).Count > 0
        End Get
    End Property

    ''' <summary>Origin, then a property per visibility parameter of the block.</summary>
    Public Function GetDynamicBlockProperties() As Object
        Dim colProperties As New List(Of Object) From {New AcadDynamicBlockReferenceProperty(Me, Nothing)}
        colProperties.AddRange(Block.Document.Drawing.VisibilityParameters(Name).Select(Function(o) New AcadDynamicBlockReferenceProperty(Me, o)))
        Return colProperties.ToArray
    End Function

End Class

''' <summary>A dynamic property of a block reference: a visibility parameter's, or without one
''' the read-only Origin.</summary>
Public Class AcadDynamicBlockReferenceProperty

    Private ReadOnly m_oRef As AcadEntity
    Private ReadOnly m_oParameter As DxfObject

    Friend Sub New(ByVal oRef As AcadEntity, ByVal oParameter As DxfObject)
        m_oRef = oRef
        m_oParameter = oParameter
    End Sub

    Public ReadOnly Property PropertyName() As String
        Get
            Return If(m_oParameter Is Nothing, "Origin", m_oParameter.GetValue(301, "AcDbBlockVisibilityParameter"))
        End Get
    End Property

    Public ReadOnly Property [ReadOnly]() As Boolean
        Get
            Return m_oParameter Is Nothing
        End Get
    End Property

    ''' <summary>The parameter's state names in order; none for Origin.</summary>
    Public ReadOnly Property AllowedValues() As Object
        Get
            If m_oParameter Is Nothing Then Return New Object() {}
            Return m_oParameter.Pairs.Where(Function(p) p.Code = 303).Select(Function(p) CObj(p.Value)).ToArray
        End Get
    End Property

    ''' <summary>The state in the reference's XDATA, else the parameter's first state.</summary>
    Public Property Value() As Object
        Get
            Dim i As Integer = XDataIndex()
            Return If(i < 0, AllowedValues(0), m_oRef.Entity.Pairs(i + 1).Value)
        End Get
        Set(ByVal value As Object)
            If m_oParameter Is Nothing Then Throw New COMException("The property is read-only")
            Dim i As Integer = XDataIndex()
            If i < 0 Then
                m_oRef.Entity.Pairs.AddRange({New DxfPair(1001, PropertyName), New DxfPair(1000, CStr(value))})
            Else
                m_oRef.Entity.Pairs(i + 1).Value = CStr(value)
            End If
        End Set
    End Property

    Private Function XDataIndex() As Integer
        Return m_oRef.Entity.Pairs.FindIndex(Function(p) p.Code = 1001 AndAlso p.Value = PropertyName)
    End Function

End Class
