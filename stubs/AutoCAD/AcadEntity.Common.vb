' Stand-in for AutoCAD's ActiveX object model (AutoCAD can't be had here): the entity properties
' that several tools read or change - texts, attributes and block references - kept in the
' entity's DXF groups (text 1 and 3, tag 2, block name 2, insertion point 10/20/30, rotation 50
' in degrees, scale 41/42/43, attributes-follow flag 66).

Imports System.Globalization

Partial Public Class AcadEntity

    ''' <summary>The text of a TEXT, ATTRIB or ATTDEF (group 1) or an MTEXT (groups 3 then 1).</summary>
    Public Property TextString() As String
        Get
            Return String.Concat(Entity.Pairs.Where(Function(p) p.Code = 3 AndAlso Entity.Type = "MTEXT").Select(Function(p) p.Value)) & Entity.GetValue(1)
        End Get
        Set(ByVal value As String)
            If Entity.Type = "MTEXT" Then Entity.Pairs.RemoveAll(Function(p) p.Code = 3)
            Entity.SetValue(1, value)
        End Set
    End Property

    Public Property TagString() As String
        Get
            Return Entity.GetValue(2)
        End Get
        Set(ByVal value As String)
            Entity.SetValue(2, value)
        End Set
    End Property

    ''' <summary>A block reference's block name.</summary>
    Public Property Name() As String
        Get
            Return Entity.GetValue(2)
        End Get
        Set(ByVal value As String)
            Entity.SetValue(2, value)
        End Set
    End Property

    Public Property InsertionPoint() As Object
        Get
            Return New Double() {Number(10, 0), Number(20, 0), Number(30, 0)}
        End Get
        Set(ByVal value As Object)
            For i As Integer = 0 To 2
                Entity.SetValue(10 + 10 * i, CDbl(value(i)).ToString("R", CultureInfo.InvariantCulture))
            Next
        End Set
    End Property

    ''' <summary>In radians, as AutoCAD gives it; the DXF keeps degrees.</summary>
    Public Property Rotation() As Double
        Get
            Return Number(50, 0) * Math.PI / 180
        End Get
        Set(ByVal value As Double)
            Entity.SetValue(50, (value * 180 / Math.PI).ToString("R", CultureInfo.InvariantCulture))
        End Set
    End Property

    Public ReadOnly Property XScaleFactor() As Double
        Get
            Return Number(41, 1)
        End Get
    End Property

    Public ReadOnly Property YScaleFactor() As Double
        Get
            Return Number(42, 1)
        End Get
    End Property

    Public ReadOnly Property ZScaleFactor() As Double
        Get
            Return Number(43, 1)
        End Get
    End Property

    Public ReadOnly Property HasAttributes() As Boolean
        Get
            Return Entity.GetValue(66).Trim = "1"
        End Get
    End Property

    ''' <summary>The ATTRIBs that follow a block reference.</summary>
    Public Function GetAttributes() As Object
        Dim iStart, iEnd As Integer
        Dim oList As List(Of DxfObject) = Block.Document.Drawing.BlockRange(Block.Name, iStart, iEnd)
        Return DxfDrawing.EntityChain(oList, Entity).Where(Function(o) o.Type = "ATTRIB") _
            .Select(Function(o) CObj(New AcadEntity(Block, o))).ToArray
    End Function

    Private Function Number(ByVal iCode As Integer, ByVal dDefault As Double) As Double
        Dim sValue As String = Entity.GetValue(iCode).Trim
        If sValue = "" Then Return dDefault
        Return Double.Parse(sValue, CultureInfo.InvariantCulture)
    End Function

End Class
