' Stand-in for AutoCAD's ActiveX object model (AutoCAD can't be had here): the drawing file core.
' A drawing is an ASCII DXF whatever its extension (.dwg, .dxf, .dwt). Each section keeps its
' objects in file order, and each object keeps its DXF group pairs (code, value) in order, so
' Save writes back everything that was read.

Imports System.IO
Imports System.Text

''' <summary>One DXF group: a group code and its value as written in the file.</summary>
Friend Class DxfPair
    Public Code As Integer
    Public Value As String

    Public Sub New(ByVal iCode As Integer, ByVal sValue As String)
        Code = iCode
        Value = sValue
    End Sub
End Class

''' <summary>An entity, table entry or object: its pairs from its "0 TYPE" pair on.</summary>
Friend Class DxfObject
    Public ReadOnly Pairs As New List(Of DxfPair)

    Public Sub New(ByVal sType As String)
        Pairs.Add(New DxfPair(0, sType))
    End Sub

    Public ReadOnly Property Type() As String
        Get
            Return Pairs(0).Value
        End Get
    End Property

    ''' <summary>The handle: group 105 for DIMSTYLE, else group 5.</summary>
    Public ReadOnly Property Handle() As String
        Get
            Return GetValue(If(Type = "DIMSTYLE", 105, 5))
        End Get
    End Property

    ''' <summary>Index of the first pair with the code, from the pair after the subclass marker
    ''' "100 sSubclass" when one is named; -1 when there is none.</summary>
    Public Function IndexOf(ByVal iCode As Integer, Optional ByVal sSubclass As String = Nothing) As Integer
        Dim iStart As Integer = 1
        If sSubclass IsNot Nothing Then
            iStart = Pairs.FindIndex(Function(p) p.Code = 100 AndAlso p.Value = sSubclass) + 1
            If iStart = 0 Then Return -1
        End If
        Return Pairs.FindIndex(iStart, Function(p) p.Code = iCode)
    End Function

    Public Function GetValue(ByVal iCode As Integer, Optional ByVal sSubclass As String = Nothing) As String
        Dim i As Integer = IndexOf(iCode, sSubclass)
        Return If(i < 0, "", Pairs(i).Value)
    End Function

    ''' <summary>Sets the first pair with the code (after the subclass marker when named), or adds
    ''' one: right after the marker when it is named and present, else at the end.</summary>
    Public Sub SetValue(ByVal iCode As Integer, ByVal sValue As String, Optional ByVal sSubclass As String = Nothing)
        Dim i As Integer = IndexOf(iCode, sSubclass)
        If i >= 0 Then
            Pairs(i).Value = sValue
        Else
            Dim iMarker As Integer = If(sSubclass Is Nothing, -1, Pairs.FindIndex(Function(p) p.Code = 100 AndAlso p.Value = sSubclass))
            Pairs.Insert(If(iMarker < 0, Pairs.Count, iMarker + 1), New DxfPair(iCode, sValue))
        End If
    End Sub

    Public ReadOnly Property IsPaperSpace() As Boolean
        Get
            Return GetValue(67).Trim = "1"
        End Get
    End Property
End Class

''' <summary>A section: its name, the pairs before its first object (HEADER's variables), and its
''' objects in order (TABLE..ENDTAB and BLOCK..ENDBLK markers are objects too).</summary>
Friend Class DxfSection
    Public Name As String
    Public ReadOnly HeadPairs As New List(Of DxfPair)
    Public ReadOnly Objects As New List(Of DxfObject)
End Class

Friend Class DxfDrawing
    Public ReadOnly Sections As New List(Of DxfSection)
    ''' <summary>The file's encoding, used again on Save (UTF-8, or ANSI when not valid UTF-8).</summary>
    Private m_oEncoding As Encoding = New UTF8Encoding(False)

    Public Shared Function Load(ByVal sPath As String) As DxfDrawing
        Dim oDrawing As New DxfDrawing
        Dim bytes() As Byte = File.ReadAllBytes(sPath)
        Dim sText As String
        Try
            sText = New UTF8Encoding(False, True).GetString(bytes)
        Catch ex As DecoderFallbackException
            oDrawing.m_oEncoding = Encoding.GetEncoding(1252)
            sText = oDrawing.m_oEncoding.GetString(bytes)
        End Try
        If sText.Length > 0 AndAlso sText(0) = ChrW(&HFEFF) Then sText = sText.Substring(1)
        Dim sLines() As String = sText.Replace(vbCr, "").Split(ChrW(10))

        Dim oSection As DxfSection = Nothing
        Dim oObject As DxfObject = Nothing
        For i As Integer = 0 To sLines.Length - 2 Step 2
            Dim iCode As Integer
            If Not Integer.TryParse(sLines(i).Trim, iCode) Then
                Throw New InvalidDataException(sPath & ": not an ASCII DXF (line " & (i + 1).ToString & ")")
            End If
            Dim sValue As String = sLines(i + 1)
            If iCode = 0 AndAlso sValue = "SECTION" Then
                oSection = New DxfSection
                oObject = Nothing
            ElseIf oSection IsNot Nothing AndAlso oSection.Name Is Nothing AndAlso iCode = 2 Then
                oSection.Name = sValue
                oDrawing.Sections.Add(oSection)
            ElseIf iCode = 0 AndAlso sValue = "ENDSEC" Then
                oSection = Nothing
                oObject = Nothing
            ElseIf iCode = 0 AndAlso sValue = "EOF" Then
                Exit For
            ElseIf oSection Is Nothing Then
                Throw New InvalidDataException(sPath & ": group outside a section (line " & (i + 1).ToString & ")")
            ElseIf iCode = 0 Then
                oObject = New DxfObject(sValue)
                oSection.Objects.Add(oObject)
            ElseIf oObject Is Nothing Then
                oSection.HeadPairs.Add(New DxfPair(iCode, sValue))
            Else
                oObject.Pairs.Add(New DxfPair(iCode, sValue))
            End If
        Next
        Return oDrawing
    End Function

    Public Sub Save(ByVal sPath As String)
        Dim sb As New StringBuilder
        Dim add As Action(Of DxfPair) = Sub(p) sb.Append(p.Code.ToString.PadLeft(3)).Append(vbCrLf).Append(p.Value).Append(vbCrLf)
        For Each oSection As DxfSection In Sections
            add(New DxfPair(0, "SECTION"))
            add(New DxfPair(2, oSection.Name))
            oSection.HeadPairs.ForEach(add)
            For Each oObject As DxfObject In oSection.Objects
                oObject.Pairs.ForEach(add)
            Next
            add(New DxfPair(0, "ENDSEC"))
        Next
        add(New DxfPair(0, "EOF"))
        File.WriteAllText(sPath, sb.ToString, m_oEncoding)
    End Sub

    ''' <summary>The section of that name, added (before OBJECTS/at the end) when absent.</summary>
    Public Function Section(ByVal sName As String) As DxfSection
        Dim oSection As DxfSection = Sections.Find(Function(s) s.Name = sName)
        If oSection Is Nothing Then
            oSection = New DxfSection With {.Name = sName}
            Dim iOrder As Integer = Array.IndexOf({"HEADER", "CLASSES", "TABLES", "BLOCKS", "ENTITIES", "OBJECTS"}, sName)
            Dim iAt As Integer = Sections.FindIndex(Function(s) Array.IndexOf({"HEADER", "CLASSES", "TABLES", "BLOCKS", "ENTITIES", "OBJECTS"}, s.Name) > iOrder)
            Sections.Insert(If(iAt < 0, Sections.Count, iAt), oSection)
        End If
        Return oSection
    End Function

    ''' <summary>The value pairs of header variable sName ("$TILEMODE"); Nothing when absent.</summary>
    Public Function HeaderVariable(ByVal sName As String) As List(Of DxfPair)
        Dim oPairs As List(Of DxfPair) = Section("HEADER").HeadPairs
        Dim i As Integer = oPairs.FindIndex(Function(p) p.Code = 9 AndAlso String.Equals(p.Value, sName, StringComparison.OrdinalIgnoreCase))
        If i < 0 Then Return Nothing
        Dim iEnd As Integer = oPairs.FindIndex(i + 1, Function(p) p.Code = 9)
        Return oPairs.GetRange(i + 1, If(iEnd < 0, oPairs.Count, iEnd) - i - 1)
    End Function

    ''' <summary>The entries of table sTable ("LAYER", "BLOCK_RECORD"...), in order.</summary>
    Public Function TableEntries(ByVal sTable As String) As List(Of DxfObject)
        Dim oObjects As List(Of DxfObject) = Section("TABLES").Objects
        Dim i As Integer = oObjects.FindIndex(Function(o) o.Type = "TABLE" AndAlso o.GetValue(2) = sTable)
        Dim oEntries As New List(Of DxfObject)
        If i < 0 Then Return oEntries
        For j As Integer = i + 1 To oObjects.Count - 1
            If oObjects(j).Type = "ENDTAB" OrElse oObjects(j).Type = "TABLE" Then Exit For
            oEntries.Add(oObjects(j))
        Next
        Return oEntries
    End Function

    ''' <summary>The BLOCK objects of the BLOCKS section, in order.</summary>
    Public Function BlockHeads() As List(Of DxfObject)
        Return Section("BLOCKS").Objects.FindAll(Function(o) o.Type = "BLOCK")
    End Function

    Public Shared Function IsModelSpaceName(ByVal sBlock As String) As Boolean
        Return String.Equals(sBlock, "*Model_Space", StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>*Paper_Space: the active layout's block, whose entities are in ENTITIES with 67=1.</summary>
    Public Shared Function IsActivePaperSpaceName(ByVal sBlock As String) As Boolean
        Return String.Equals(sBlock, "*Paper_Space", StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>The list holding the entities of block sBlock and the range in it: for
    ''' *Model_Space / *Paper_Space the ENTITIES section (all of it, filter by 67), else the BLOCKS
    ''' section between the BLOCK and its ENDBLK. iEnd is the index after the last entity.</summary>
    Public Function BlockRange(ByVal sBlock As String, ByRef iStart As Integer, ByRef iEnd As Integer) As List(Of DxfObject)
        If IsModelSpaceName(sBlock) OrElse IsActivePaperSpaceName(sBlock) Then
            Dim oEntities As List(Of DxfObject) = Section("ENTITIES").Objects
            iStart = 0
            iEnd = oEntities.Count
            Return oEntities
        End If
        Dim oObjects As List(Of DxfObject) = Section("BLOCKS").Objects
        iStart = oObjects.FindIndex(Function(o) o.Type = "BLOCK" AndAlso String.Equals(o.GetValue(2), sBlock, StringComparison.OrdinalIgnoreCase)) + 1
        If iStart = 0 Then Return Nothing
        iEnd = oObjects.FindIndex(iStart, Function(o) o.Type = "ENDBLK")
        If iEnd < 0 Then iEnd = oObjects.Count
        Return oObjects
    End Function

    ''' <summary>The entities of block sBlock (model space: ENTITIES without 67=1; the active paper
    ''' space: ENTITIES with 67=1), without the ATTRIB/VERTEX/SEQEND that follow their owner.</summary>
    Public Function BlockEntities(ByVal sBlock As String) As List(Of DxfObject)
        Dim iStart, iEnd As Integer
        Dim oList As List(Of DxfObject) = BlockRange(sBlock, iStart, iEnd)
        Dim oEntities As New List(Of DxfObject)
        If oList Is Nothing Then Return oEntities
        For i As Integer = iStart To iEnd - 1
            Dim o As DxfObject = oList(i)
            If IsSubEntity(o) Then Continue For
            If oList Is Section("ENTITIES").Objects AndAlso o.IsPaperSpace <> IsActivePaperSpaceName(sBlock) Then Continue For
            oEntities.Add(o)
        Next
        Return oEntities
    End Function

    Public Shared Function IsSubEntity(ByVal o As DxfObject) As Boolean
        Return o.Type = "ATTRIB" OrElse o.Type = "VERTEX" OrElse o.Type = "SEQEND"
    End Function

    ''' <summary>The objects that make up an entity: itself and, for an INSERT with 66=1 or a
    ''' POLYLINE, the ATTRIB/VERTEX objects and the SEQEND after it.</summary>
    Public Shared Function EntityChain(ByVal oList As List(Of DxfObject), ByVal oEntity As DxfObject) As List(Of DxfObject)
        Dim i As Integer = oList.IndexOf(oEntity)
        Dim oChain As New List(Of DxfObject) From {oEntity}
        If oEntity.Type = "POLYLINE" OrElse (oEntity.Type = "INSERT" AndAlso oEntity.GetValue(66).Trim = "1") Then
            Do While i + 1 < oList.Count AndAlso IsSubEntity(oList(i + 1))
                i += 1
                oChain.Add(oList(i))
                If oList(i).Type = "SEQEND" Then Exit Do
            Loop
        End If
        Return oChain
    End Function

    ''' <summary>Adds an entity (with its chain) to block sBlock: at the end of ENTITIES for model
    ''' space (67 dropped) and the active paper space (67=1 set), else before the block's ENDBLK.</summary>
    Public Sub AddEntity(ByVal sBlock As String, ByVal oChain As IEnumerable(Of DxfObject))
        Dim iStart, iEnd As Integer
        Dim oList As List(Of DxfObject) = BlockRange(sBlock, iStart, iEnd)
        If IsActivePaperSpaceName(sBlock) Then oChain.First.SetValue(67, "1")
        oList.InsertRange(iEnd, oChain)
    End Sub

    ''' <summary>The object with that handle in any section; Nothing when none has it (or for "").</summary>
    Public Function FindByHandle(ByVal sHandle As String) As DxfObject
        If sHandle = "" Then Return Nothing
        For Each oSection As DxfSection In Sections
            Dim o As DxfObject = oSection.Objects.Find(Function(x) String.Equals(x.Handle, sHandle, StringComparison.OrdinalIgnoreCase))
            If o IsNot Nothing Then Return o
        Next
        Return Nothing
    End Function

    ''' <summary>A handle no object has yet, taken from $HANDSEED (which is moved on).</summary>
    Public Function NewHandle() As String
        Dim oSeed As List(Of DxfPair) = HeaderVariable("$HANDSEED")
        Dim lNext As Long = 1
        For Each oSection As DxfSection In Sections
            For Each o As DxfObject In oSection.Objects
                Dim lHandle As Long
                If Long.TryParse(o.Handle, Globalization.NumberStyles.HexNumber, Nothing, lHandle) Then lNext = Math.Max(lNext, lHandle + 1)
            Next
        Next
        If oSeed IsNot Nothing AndAlso oSeed.Count > 0 Then
            lNext = Math.Max(lNext, Long.Parse(oSeed(0).Value.Trim, Globalization.NumberStyles.HexNumber))
            oSeed(0).Value = (lNext + 1).ToString("X")
        End If
        Return lNext.ToString("X")
    End Function

End Class
