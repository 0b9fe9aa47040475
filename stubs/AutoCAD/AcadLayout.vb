' Stand-in for AutoCAD's ActiveX object model (AutoCAD can't be had here): a layout and its plot
' settings, kept in the drawing's LAYOUT object (subclass AcDbPlotSettings: 1 page setup name,
' 2 plot device, 4 media...). Plot devices are the files in the Plotters folder beside the
' stand-in's DLL (a .pc3 there lists its media: "canonical name = display name" per line); plot
' style tables are the .ctb/.stb files in the Plot Styles folder beside it.

Imports System.IO

Partial Public Class AcadLayout

    Friend ReadOnly Document As AcadDocument
    ''' <summary>The drawing's LAYOUT object.</summary>
    Friend ReadOnly Layout As DxfObject

    Friend Sub New(ByVal oDoc As AcadDocument, ByVal oLayout As DxfObject)
        Document = oDoc
        Layout = oLayout
    End Sub

    Public ReadOnly Property Name() As String
        Get
            Return Layout.GetValue(1, "AcDbLayout")
        End Get
    End Property

    Public ReadOnly Property ModelType() As Boolean
        Get
            Return DxfDrawing.IsModelSpaceName(BlockName)
        End Get
    End Property

    ''' <summary>The name of the layout's block (*Model_Space, *Paper_Space, *Paper_Space0...).</summary>
    Friend ReadOnly Property BlockName() As String
        Get
            Dim oRecord As DxfObject = Document.Drawing.FindByHandle(Layout.GetValue(330, "AcDbLayout"))
            If oRecord IsNot Nothing Then Return oRecord.GetValue(2)
            Return If(Name = "Model", "*Model_Space", "")
        End Get
    End Property

    ''' <summary>The plot device (a file name in the Plotters folder, e.g. "DWG To PDF.pc3").</summary>
    Public Property ConfigName() As String
        Get
            Return Layout.GetValue(2, "AcDbPlotSettings")
        End Get
        Set(ByVal value As String)
            Layout.SetValue(2, value, "AcDbPlotSettings")
        End Set
    End Property

    Friend Shared ReadOnly Property PlottersFolder() As String
        Get
            Return Path.Combine(AcadApplication.InstallFolder, "Plotters")
        End Get
    End Property

    Friend Shared ReadOnly Property PlotStylesFolder() As String
        Get
            Return Path.Combine(AcadApplication.InstallFolder, "Plot Styles")
        End Get
    End Property

    Public Function GetPlotDeviceNames() As Object()
        Return Directory.GetFiles(PlottersFolder).Select(Function(f) CObj(Path.GetFileName(f))).OrderBy(Function(s) CStr(s)).ToArray
    End Function

    Public Function GetPlotStyleTableNames() As Object()
        Return Directory.GetFiles(PlotStylesFolder).Where(Function(f) f.EndsWith(".ctb", StringComparison.OrdinalIgnoreCase) OrElse f.EndsWith(".stb", StringComparison.OrdinalIgnoreCase)) _
                        .Select(Function(f) CObj(Path.GetFileName(f))).OrderBy(Function(s) CStr(s)).ToArray
    End Function

    ''' <summary>The media of the layout's plot device: canonical name -> display name, in the
    ''' device file's order. A device without a media list (None) has none.</summary>
    Friend Function Media() As List(Of KeyValuePair(Of String, String))
        Dim oMedia As New List(Of KeyValuePair(Of String, String))
        Dim sFile As String = Path.Combine(PlottersFolder, ConfigName)
        If ConfigName = "" OrElse Not File.Exists(sFile) Then Return oMedia
        For Each sLine As String In File.ReadAllLines(sFile)
            Dim i As Integer = sLine.IndexOf("="c)
            If sLine.Trim = "" OrElse sLine.StartsWith("#") OrElse i < 0 Then Continue For
            oMedia.Add(New KeyValuePair(Of String, String)(sLine.Substring(0, i).Trim, sLine.Substring(i + 1).Trim))
        Next
        Return oMedia
    End Function

    Public Function GetCanonicalMediaNames() As Object()
        Return Media().Select(Function(m) CObj(m.Key)).ToArray
    End Function

    Public Function GetLocaleMediaName(ByVal Name As String) As String
        For Each m As KeyValuePair(Of String, String) In Media()
            If m.Key = Name Then Return m.Value
        Next
        Throw New ArgumentException("Invalid input: " & Name & " is not a media of " & ConfigName)
    End Function

End Class
