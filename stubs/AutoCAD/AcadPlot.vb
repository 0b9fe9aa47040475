' Stand-in for AutoCAD's ActiveX object model (AutoCAD can't be had here): plotting and exporting.
' There is no renderer: a plot is a plain-text plot record of what it was given (drawing, layout,
' device, media, plot type, rotation, plot style table, scale, centering, offset, copies and the
' texts in the plotted space). PlotToDevice puts the record into the device's folder,
' <temp>/acad-stand-in/Plots/<device>/; PlotToFile writes it into the named file; Export writes an
' export record into FileName.<extension>. The plot settings live in the layout's AcDbPlotSettings
' groups (4 media, 7 plot style table, 46/47 origin, 70 flags, 73 rotation, 74 plot type, 75
' standard scale). Also here: the layouts of a document, a layout's block, an xref block's path,
' AddText, and the print spooler (Preferences.Files): the spool executable is the script "spool"
' beside the DLL, which moves plot files into their device's folder.

Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions

Partial Public Class AcadDocument

    Private m_oPlot As AcadPlot

    Public ReadOnly Property Plot() As AcadPlot
        Get
            If m_oPlot Is Nothing Then m_oPlot = New AcadPlot(Me)
            Return m_oPlot
        End Get
    End Property

    Public ReadOnly Property Layouts() As AcadLayouts
        Get
            Return New AcadLayouts(Me)
        End Get
    End Property

    ''' <summary>Writes an export record of the active space to FileName plus the extension (WMF,
    ''' BMP, EPS, SAT). Only SelectionSet Nothing, the entire drawing, is modelled.</summary>
    Public Sub Export(ByVal FileName As String, ByVal Extension As String, ByVal SelectionSet As Object)
        Dim oLayout As AcadLayout = ActiveLayout
        Dim oLines As New List(Of String) From {"Export record (AutoCAD stand-in: no renderer)", "Drawing: " & FullName,
                                                 "Format: " & Extension.TrimStart("."c).ToUpperInvariant, "Space: " & oLayout.Name, "Texts:"}
        oLines.AddRange(oLayout.Texts.Select(Function(s) "  " & s))
        File.WriteAllLines(FileName & "." & Extension.TrimStart("."c).ToLowerInvariant, oLines)
    End Sub

End Class

Partial Public Class AcadLayouts
    Implements IEnumerable

    Private ReadOnly m_oDoc As AcadDocument

    Friend Sub New(ByVal oDoc As AcadDocument)
        m_oDoc = oDoc
    End Sub

    ''' <summary>The layouts in tab order, Model first.</summary>
    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return m_oDoc.LayoutObjects.Select(Function(o) New AcadLayout(m_oDoc, o)).GetEnumerator
    End Function

End Class

Partial Public Class AcadPlot

    Private ReadOnly m_oDoc As AcadDocument
    ''' <summary>The layouts the next plot plots; Nothing: the active layout.</summary>
    Private m_sLayouts As List(Of String)

    Friend Sub New(ByVal oDoc As AcadDocument)
        m_oDoc = oDoc
    End Sub

    Public Property NumberOfCopies() As Integer = 1

    Public Sub SetLayoutsToPlot(ByVal layoutList As Object)
        m_sLayouts = CType(layoutList, IEnumerable).Cast(Of Object).Select(Function(o) CStr(o)).ToList
    End Sub

    ''' <summary>The layouts to plot; afterwards the list falls back to the active layout.</summary>
    Private Function TakeLayouts() As List(Of AcadLayout)
        Dim oLayouts As List(Of AcadLayout)
        If m_sLayouts Is Nothing Then
            oLayouts = New List(Of AcadLayout) From {m_oDoc.ActiveLayout}
        Else
            oLayouts = m_oDoc.Layouts.Cast(Of AcadLayout).Where(Function(l) m_sLayouts.Contains(l.Name)).ToList
        End If
        m_sLayouts = Nothing
        Return oLayouts
    End Function

    ''' <summary>Plots to the layout's device (or plotConfig): a record per layout in the device's
    ''' folder. False when the device is not one of the Plotters.</summary>
    Public Function PlotToDevice(Optional ByVal plotConfig As Object = Nothing) As Boolean
        For Each oLayout As AcadLayout In TakeLayouts()
            Dim sDevice As String = If(plotConfig Is Nothing, oLayout.ConfigName, CStr(plotConfig))
            If sDevice = "" OrElse Not File.Exists(Path.Combine(AcadLayout.PlottersFolder, sDevice)) Then Return False
            Dim sFolder As String = Path.Combine(Path.GetTempPath, "acad-stand-in", "Plots", sDevice)
            Directory.CreateDirectory(sFolder)
            File.WriteAllLines(Path.Combine(sFolder, Now.ToString("yyyyMMdd-HHmmss-fffffff") & " " & m_oDoc.Name & " " & oLayout.Name & ".txt"),
                               oLayout.PlotRecord(sDevice, NumberOfCopies))
        Next
        Return True
    End Function

    ''' <summary>Plots to a file: the records of the layouts, one after the other. False when the
    ''' device is not one of the Plotters.</summary>
    Public Function PlotToFile(ByVal plotFile As String, Optional ByVal plotConfig As Object = Nothing) As Boolean
        Dim oLines As New List(Of String)
        For Each oLayout As AcadLayout In TakeLayouts()
            Dim sDevice As String = If(plotConfig Is Nothing, oLayout.ConfigName, CStr(plotConfig))
            If sDevice = "" OrElse Not File.Exists(Path.Combine(AcadLayout.PlottersFolder, sDevice)) Then Return False
            oLines.AddRange(oLayout.PlotRecord(sDevice, NumberOfCopies))
        Next
        File.WriteAllLines(plotFile, oLines)
        Return True
    End Function

End Class

Partial Public Class AcadLayout

    Public Property CanonicalMediaName() As String
        Get
            Return Layout.GetValue(4, "AcDbPlotSettings")
        End Get
        Set(ByVal value As String)
            If Not Media().Exists(Function(m) m.Key = value) Then Throw New ArgumentException("Invalid input: " & value & " is not a media of " & ConfigName)
            Layout.SetValue(4, value, "AcDbPlotSettings")
        End Set
    End Property

    ''' <summary>AcPlotType: 0 Display, 1 Extents, 2 Limits, 3 View, 4 Window, 5 Layout.</summary>
    Public Property PlotType() As Integer
        Get
            Return CInt(Val(Layout.GetValue(74, "AcDbPlotSettings")))
        End Get
        Set(ByVal value As Integer)
            Layout.SetValue(74, value.ToString, "AcDbPlotSettings")
        End Set
    End Property

    ''' <summary>AcPlotRotation: 0 to 3, quarter turns.</summary>
    Public Property PlotRotation() As Integer
        Get
            Return CInt(Val(Layout.GetValue(73, "AcDbPlotSettings")))
        End Get
        Set(ByVal value As Integer)
            Layout.SetValue(73, value.ToString, "AcDbPlotSettings")
        End Set
    End Property

    ''' <summary>The plot style table (a file in Plot Styles); "" for none.</summary>
    Public Property StyleSheet() As String
        Get
            Return Layout.GetValue(7, "AcDbPlotSettings")
        End Get
        Set(ByVal value As String)
            Layout.SetValue(7, value, "AcDbPlotSettings")
        End Set
    End Property

    Public Property CenterPlot() As Boolean
        Get
            Return Flag(4)
        End Get
        Set(ByVal value As Boolean)
            SetFlag(4, value)
        End Set
    End Property

    Public Property UseStandardScale() As Boolean
        Get
            Return Flag(16)
        End Get
        Set(ByVal value As Boolean)
            SetFlag(16, value)
        End Set
    End Property

    ''' <summary>AcPlotScale: 0 is scale to fit.</summary>
    Public Property StandardScale() As Integer
        Get
            Return CInt(Val(Layout.GetValue(75, "AcDbPlotSettings")))
        End Get
        Set(ByVal value As Integer)
            Layout.SetValue(75, value.ToString, "AcDbPlotSettings")
        End Set
    End Property

    ''' <summary>The plot offset, Double(1), in the media's units.</summary>
    Public Property PlotOrigin() As Object
        Get
            Return New Double() {Val(Layout.GetValue(46, "AcDbPlotSettings")), Val(Layout.GetValue(47, "AcDbPlotSettings"))}
        End Get
        Set(ByVal value As Object)
            Layout.SetValue(46, CDbl(value(0)).ToString("R", CultureInfo.InvariantCulture), "AcDbPlotSettings")
            Layout.SetValue(47, CDbl(value(1)).ToString("R", CultureInfo.InvariantCulture), "AcDbPlotSettings")
        End Set
    End Property

    Private Function Flag(ByVal iBit As Integer) As Boolean
        Return (CInt(Val(Layout.GetValue(70, "AcDbPlotSettings"))) And iBit) <> 0
    End Function

    Private Sub SetFlag(ByVal iBit As Integer, ByVal bOn As Boolean)
        Dim iFlags As Integer = CInt(Val(Layout.GetValue(70, "AcDbPlotSettings"))) And Not iBit
        Layout.SetValue(70, (iFlags Or If(bOn, iBit, 0)).ToString, "AcDbPlotSettings")
    End Sub

    ''' <summary>Width and height of the media, read from its canonical name ("..._(594.00_x_841.00_MM)");
    ''' 0 for a media without sizes in its name.</summary>
    Public Sub GetPaperSize(ByRef Width As Double, ByRef Height As Double)
        Dim oMatch As Match = Regex.Match(CanonicalMediaName, "\(([\d.]+)_x_([\d.]+)_")
        Width = If(oMatch.Success, Double.Parse(oMatch.Groups(1).Value, CultureInfo.InvariantCulture), 0)
        Height = If(oMatch.Success, Double.Parse(oMatch.Groups(2).Value, CultureInfo.InvariantCulture), 0)
    End Sub

    Public ReadOnly Property Block() As AcadBlock
        Get
            Return New AcadBlock(Document, BlockName)
        End Get
    End Property

    ''' <summary>The texts of the layout's space: TEXT, MTEXT and the attributes of block references.</summary>
    Friend Function Texts() As List(Of String)
        Dim sTexts As New List(Of String)
        For Each oEntity As AcadEntity In Block.Entities
            If oEntity.Entity.Type = "TEXT" OrElse oEntity.Entity.Type = "MTEXT" Then sTexts.Add(oEntity.TextString)
            If oEntity.Entity.Type = "INSERT" Then sTexts.AddRange(CType(oEntity.GetAttributes, Object()).Select(Function(a) CType(a, AcadEntity).TextString))
        Next
        Return sTexts
    End Function

    Friend Function PlotRecord(ByVal sDevice As String, ByVal iCopies As Integer) As List(Of String)
        Dim sMedia As String = CanonicalMediaName
        Dim dOrigin() As Double = CType(PlotOrigin, Double())
        Dim oLines As New List(Of String) From {
            "Plot record (AutoCAD stand-in: no renderer)",
            "Drawing: " & Document.FullName,
            "Layout: " & Name,
            "Device: " & sDevice,
            "Media: " & If(sMedia = "", "(none)", sMedia),
            "Plot type: " & {"Display", "Extents", "Limits", "View", "Window", "Layout"}(PlotType),
            "Rotation: " & (PlotRotation * 90).ToString & " degrees",
            "Plot style table: " & If(StyleSheet = "", "(none)", StyleSheet),
            "Scale: " & If(UseStandardScale AndAlso StandardScale = 0, "to fit", "as set in the layout"),
            "Center plot: " & If(CenterPlot, "Yes", "No"),
            "Plot offset: " & dOrigin(0).ToString(CultureInfo.InvariantCulture) & ", " & dOrigin(1).ToString(CultureInfo.InvariantCulture),
            "Copies: " & iCopies.ToString,
            "Texts:"}
        oLines.AddRange(Texts.Select(Function(s) "  " & s))
        Return oLines
    End Function

End Class

Partial Public Class AcadBlock

    ''' <summary>An external reference's path (group 1 of its BLOCK).</summary>
    Public ReadOnly Property Path() As String
        Get
            Return Head.GetValue(1)
        End Get
    End Property

    ''' <summary>Adds a TEXT on layer 0.</summary>
    Public Function AddText(ByVal TextString As String, ByVal InsertionPoint As Object, ByVal Height As Double) As AcadEntity
        Dim oText As New DxfObject("TEXT")
        oText.Pairs.AddRange({New DxfPair(5, Document.Drawing.NewHandle), New DxfPair(100, "AcDbEntity"), New DxfPair(8, "0"), New DxfPair(100, "AcDbText"),
                              New DxfPair(40, Height.ToString("R", CultureInfo.InvariantCulture)), New DxfPair(1, TextString), New DxfPair(100, "AcDbText")})
        Document.Drawing.AddEntity(Name, {oText})
        Dim oEntity As New AcadEntity(Me, oText)
        oEntity.InsertionPoint = InsertionPoint
        Return oEntity
    End Function

End Class

Partial Public Class AcadApplication

    Public ReadOnly Property Preferences() As AcadPreferences
        Get
            Return New AcadPreferences
        End Get
    End Property

End Class

Partial Public Class AcadPreferences

    Public ReadOnly Property Files() As AcadPreferencesFiles
        Get
            Return New AcadPreferencesFiles
        End Get
    End Property

End Class

Partial Public Class AcadPreferencesFiles

    ''' <summary>The folder for plot files waiting for the spooler: <temp>/acad-stand-in/Spool/.</summary>
    Public ReadOnly Property PrintSpoolerPath() As String
        Get
            Dim sFolder As String = Path.Combine(Path.GetTempPath, "acad-stand-in", "Spool")
            Directory.CreateDirectory(sFolder)
            Return sFolder & Path.DirectorySeparatorChar
        End Get
    End Property

    ''' <summary>The spooler: the script "spool" beside the DLL, given the plot files.</summary>
    Public ReadOnly Property PrintSpoolExecutable() As String
        Get
            Return Path.Combine(AcadApplication.InstallFolder, "spool")
        End Get
    End Property

End Class
