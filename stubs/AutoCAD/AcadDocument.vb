' Stand-in for AutoCAD's ActiveX object model (AutoCAD can't be had here): a drawing open in the
' session. Its content is a DxfDrawing (Dxf.vb); Save/SaveAs write it back as ASCII DXF.

Imports System.Globalization
Imports System.IO
Imports System.Runtime.InteropServices

Partial Public Class AcadDocument

    ''' <summary>The drawing's DXF objects.</summary>
    Friend ReadOnly Drawing As DxfDrawing
    Private m_sFullName As String
    Private m_sName As String
    ''' <summary>The Model layout when the drawing has no LAYOUT object for it (a DXF without
    ''' OBJECTS): kept for the session, not saved.</summary>
    Private m_oModelLayout As DxfObject

    ''' <summary>An open drawing file.</summary>
    Friend Sub New(ByVal sFullName As String)
        m_sFullName = sFullName
        m_sName = IO.Path.GetFileName(sFullName)
        Drawing = DxfDrawing.Load(sFullName)
    End Sub

    ''' <summary>A new, unsaved drawing: from a template file, or empty.</summary>
    Friend Sub New(ByVal sName As String, ByVal sTemplate As String)
        m_sFullName = ""
        m_sName = sName
        If sTemplate <> "" Then
            Drawing = DxfDrawing.Load(sTemplate)
        Else
            Drawing = New DxfDrawing
            Dim oHeader As List(Of DxfPair) = Drawing.Section("HEADER").HeadPairs
            oHeader.AddRange({New DxfPair(9, "$ACADVER"), New DxfPair(1, "AC1015"), New DxfPair(9, "$HANDSEED"), New DxfPair(5, "20"),
                              New DxfPair(9, "$TILEMODE"), New DxfPair(70, "1")})
            Drawing.Section("TABLES")
            Dim oBlocks As List(Of DxfObject) = Drawing.Section("BLOCKS").Objects
            For Each sBlock As String In {"*Model_Space", "*Paper_Space"}
                Dim oBlock As New DxfObject("BLOCK")
                oBlock.Pairs.AddRange({New DxfPair(5, Drawing.NewHandle), New DxfPair(8, "0"), New DxfPair(2, sBlock), New DxfPair(70, "0"),
                                       New DxfPair(10, "0.0"), New DxfPair(20, "0.0"), New DxfPair(30, "0.0"), New DxfPair(3, sBlock)})
                oBlocks.Add(oBlock)
                Dim oEnd As New DxfObject("ENDBLK")
                oEnd.Pairs.AddRange({New DxfPair(5, Drawing.NewHandle), New DxfPair(8, "0")})
                oBlocks.Add(oEnd)
            Next
            Drawing.Section("ENTITIES")
            Drawing.Section("OBJECTS")
        End If
    End Sub

    Public ReadOnly Property Name() As String
        Get
            Return m_sName
        End Get
    End Property

    ''' <summary>Path and file name; "" for a drawing never saved.</summary>
    Public ReadOnly Property FullName() As String
        Get
            Return m_sFullName
        End Get
    End Property

    ''' <summary>The drawing's folder (without a trailing separator); the current folder for a
    ''' drawing never saved.</summary>
    Public ReadOnly Property Path() As String
        Get
            If m_sFullName = "" Then Return Directory.GetCurrentDirectory
            Return IO.Path.GetDirectoryName(m_sFullName)
        End Get
    End Property

    Public Sub Activate()
        AcadApplication.s_oActiveDocument = Me
    End Sub

    Public Sub Save()
        If m_sFullName = "" Then Throw New COMException("Drawing has never been saved: use SaveAs.")
        Drawing.Save(m_sFullName)
    End Sub

    ''' <summary>Writes the drawing to another file, which it then is.</summary>
    Public Sub SaveAs(ByVal FullFileName As String, Optional ByVal SaveAsType As Object = Nothing, Optional ByVal SecurityParams As Object = Nothing)
        m_sFullName = IO.Path.GetFullPath(FullFileName)
        m_sName = IO.Path.GetFileName(m_sFullName)
        Drawing.Save(m_sFullName)
    End Sub

    ''' <summary>Closes the drawing (saved first when SaveChanges is True); the last opened of the
    ''' others becomes active.</summary>
    Public Sub Close(Optional ByVal SaveChanges As Object = True, Optional ByVal FileName As Object = Nothing)
        If CBool(SaveChanges) Then
            If FileName IsNot Nothing AndAlso CStr(FileName) <> "" Then SaveAs(CStr(FileName)) Else Save()
        End If
        AcadApplication.s_oDocuments.Remove(Me)
        If AcadApplication.s_oActiveDocument Is Me Then AcadApplication.s_oActiveDocument = AcadApplication.s_oDocuments.LastOrDefault
    End Sub

    ''' <summary>A system variable: a header variable of the drawing ($NAME), else one of the
    ''' application's. Numbers come back typed by their group code; points as Double().</summary>
    Public Function GetVariable(ByVal Name As String) As Object
        Dim oPairs As List(Of DxfPair) = Drawing.HeaderVariable("$" & Name)
        If oPairs Is Nothing AndAlso (Name.ToUpper = "EXTMIN" OrElse Name.ToUpper = "EXTMAX") Then Return ModelExtents(Name.ToUpper = "EXTMIN")
        If oPairs Is Nothing Then
            If Not AcadApplication.s_oSysVars.ContainsKey(Name) Then Throw New ArgumentException("Unknown system variable " & Name)
            Return AcadApplication.s_oSysVars(Name)
        End If
        If oPairs.Count > 1 Then Return oPairs.Select(Function(p) Double.Parse(p.Value, CultureInfo.InvariantCulture)).ToArray
        Return DxfValue(oPairs(0))
    End Function

    ''' <summary>EXTMIN or EXTMAX of a drawing whose header has none: the corner of its model space
    ''' entities' extents (AutoCAD's empty extents when none has any).</summary>
    Private Function ModelExtents(ByVal bMin As Boolean) As Double()
        Dim dCorner() As Double = If(bMin, New Double() {1.0E+20, 1.0E+20, 1.0E+20}, New Double() {-1.0E+20, -1.0E+20, -1.0E+20})
        For Each oEntity As AcadEntity In ModelSpace
            Dim oMin As Object = Nothing, oMax As Object = Nothing
            Try
                oEntity.GetBoundingBox(oMin, oMax)
            Catch ex As COMException
                Continue For
            End Try
            For i As Integer = 0 To 2
                dCorner(i) = If(bMin, Math.Min(dCorner(i), oMin(i)), Math.Max(dCorner(i), oMax(i)))
            Next
        Next
        Return dCorner
    End Function

    Public Sub SetVariable(ByVal Name As String, ByVal Value As Object)
        Dim oPairs As List(Of DxfPair) = Drawing.HeaderVariable("$" & Name)
        If oPairs Is Nothing Then
            If Not AcadApplication.s_oSysVars.ContainsKey(Name) Then Throw New ArgumentException("Unknown system variable " & Name)
            AcadApplication.s_oSysVars(Name) = Value
        ElseIf TypeOf Value Is Array Then
            Dim oValues As Array = DirectCast(Value, Array)
            For i As Integer = 0 To Math.Min(oPairs.Count, oValues.Length) - 1
                oPairs(i).Value = Convert.ToString(oValues.GetValue(i), CultureInfo.InvariantCulture)
            Next
        Else
            oPairs(0).Value = Convert.ToString(Value, CultureInfo.InvariantCulture)
        End If
    End Sub

    ''' <summary>A group's value as AutoCAD returns it: Double for real codes, Short/Integer for
    ''' integer codes, else the string.</summary>
    Friend Shared Function DxfValue(ByVal oPair As DxfPair) As Object
        Select Case oPair.Code
            Case 10 To 59, 110 To 149, 210 To 239, 1010 To 1059
                Return Double.Parse(oPair.Value, CultureInfo.InvariantCulture)
            Case 60 To 79, 170 To 179, 270 To 289, 370 To 389, 400 To 409, 1060 To 1070
                Return Short.Parse(oPair.Value.Trim, CultureInfo.InvariantCulture)
            Case 90 To 99, 420 To 429, 440 To 459, 1071
                Return Integer.Parse(oPair.Value.Trim, CultureInfo.InvariantCulture)
            Case Else
                Return oPair.Value
        End Select
    End Function

    ''' <summary>The LAYOUT objects of the drawing, in tab order; the Model layout first (made for
    ''' the session when the drawing has none).</summary>
    Friend Function LayoutObjects() As List(Of DxfObject)
        Dim oLayouts As List(Of DxfObject) = Drawing.Section("OBJECTS").Objects.FindAll(Function(o) o.Type = "LAYOUT")
        If Not oLayouts.Exists(Function(o) o.GetValue(1, "AcDbLayout") = "Model") Then
            If m_oModelLayout Is Nothing Then
                m_oModelLayout = New DxfObject("LAYOUT")
                m_oModelLayout.Pairs.AddRange({New DxfPair(100, "AcDbPlotSettings"), New DxfPair(1, ""), New DxfPair(2, "None"), New DxfPair(4, ""),
                                               New DxfPair(100, "AcDbLayout"), New DxfPair(1, "Model"), New DxfPair(71, "0")})
            End If
            oLayouts.Insert(0, m_oModelLayout)
        End If
        Return oLayouts.OrderBy(Function(o) Val(o.GetValue(71, "AcDbLayout"))).ToList
    End Function

    ''' <summary>Model when TILEMODE is 1 (or absent), else the layout of the *Paper_Space block.</summary>
    Public ReadOnly Property ActiveLayout() As AcadLayout
        Get
            Dim oLayouts As List(Of DxfObject) = LayoutObjects()
            Dim oTile As List(Of DxfPair) = Drawing.HeaderVariable("$TILEMODE")
            If oTile Is Nothing OrElse oTile(0).Value.Trim <> "0" Then Return New AcadLayout(Me, oLayouts(0))
            Dim oLayout As DxfObject = oLayouts.Find(Function(o) DxfDrawing.IsActivePaperSpaceName(New AcadLayout(Me, o).BlockName))
            Return New AcadLayout(Me, If(oLayout, oLayouts(Math.Min(1, oLayouts.Count - 1))))
        End Get
    End Property

    Public ReadOnly Property Blocks() As AcadBlocks
        Get
            Return New AcadBlocks(Me)
        End Get
    End Property

    Public ReadOnly Property ModelSpace() As AcadBlock
        Get
            Return New AcadBlock(Me, "*Model_Space")
        End Get
    End Property

    Public ReadOnly Property PaperSpace() As AcadBlock
        Get
            Return New AcadBlock(Me, "*Paper_Space")
        End Get
    End Property

End Class
