' Stand-in for AutoCAD's ActiveX object model (AutoCAD can't be had here): the application and its
' documents. "The running AutoCAD" is a process named acad (started by the launcher stubs/AutoCAD/acad);
' the drawings named on its command line are the drawings open in it, the last one active.
' CreateObject/GetObject make a new AcadApplication each time, so the session lives in Shared fields.

Imports System.IO
Imports System.Runtime.InteropServices

<ProgId("AutoCAD.Application.17.2")>
Partial Public Class AcadApplication

    ' The session: the acad process it belongs to, its open documents (in opening order), the
    ' active one, and the application's own system variables (kept in the registry by AutoCAD).
    Friend Shared s_iProcessId As Integer
    Friend Shared ReadOnly s_oDocuments As New List(Of AcadDocument)
    Friend Shared s_oActiveDocument As AcadDocument
    Friend Shared ReadOnly s_oSysVars As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase) From {
        {"FILEDIA", CShort(1)}, {"BACKGROUNDPLOT", CShort(2)}}

    ''' <summary>Per connection: CreateObject's hidden session (Replace Text) joins the user's
    ''' running acad here, which stays visible.</summary>
    Private m_bVisible As Boolean

    ''' <summary>Connects to the running acad process; fails when none runs. A new acad process
    ''' starts a new session with the drawings on its command line open.</summary>
    Public Sub New()
        Dim oAcad As Process = Process.GetProcessesByName("acad").OrderBy(Function(p) p.Id).FirstOrDefault
        If oAcad Is Nothing Then Throw New COMException("AutoCAD is not running.")
        If oAcad.Id = s_iProcessId Then Exit Sub
        s_iProcessId = oAcad.Id
        s_oDocuments.Clear()
        s_oActiveDocument = Nothing
        For Each sArg As String In File.ReadAllText("/proc/" & oAcad.Id.ToString & "/cmdline").Split(ChrW(0)).Skip(1)
            If IsDrawingName(sArg) AndAlso File.Exists(sArg) Then s_oDocuments.Add(New AcadDocument(Path.GetFullPath(sArg)))
        Next
        s_oActiveDocument = s_oDocuments.LastOrDefault
    End Sub

    Friend Shared Function IsDrawingName(ByVal sPath As String) As Boolean
        Dim sExt As String = Path.GetExtension(sPath).ToLowerInvariant
        Return sExt = ".dwg" OrElse sExt = ".dxf" OrElse sExt = ".dwt"
    End Function

    ''' <summary>The folder of the stand-in's DLL, where its Plotters and Plot Styles folders are.</summary>
    Friend Shared ReadOnly Property InstallFolder() As String
        Get
            Return Path.GetDirectoryName(GetType(AcadApplication).Assembly.Location)
        End Get
    End Property

    Public Property Visible() As Boolean
        Get
            If m_bQuit Then Throw New COMException("The RPC server is unavailable.")
            Return m_bVisible
        End Get
        Set(ByVal value As Boolean)
            m_bVisible = value
        End Set
    End Property

    Public ReadOnly Property Documents() As AcadDocuments
        Get
            Return New AcadDocuments
        End Get
    End Property

    Public ReadOnly Property ActiveDocument() As AcadDocument
        Get
            Return s_oActiveDocument
        End Get
    End Property

End Class

Partial Public Class AcadDocuments
    Implements IEnumerable

    Public ReadOnly Property Count() As Integer
        Get
            Return AcadApplication.s_oDocuments.Count
        End Get
    End Property

    ''' <summary>A document by index (from 0) or by name.</summary>
    Public Function Item(ByVal Index As Object) As AcadDocument
        If TypeOf Index Is String Then
            Return AcadApplication.s_oDocuments.First(Function(d) String.Equals(d.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
        End If
        Return AcadApplication.s_oDocuments(CInt(Index))
    End Function

    ''' <summary>A new drawing (Drawing1.dwg, Drawing2.dwg...), from a template when one is named;
    ''' it becomes the active document.</summary>
    Public Function Add(Optional ByVal TemplateFileName As String = "") As AcadDocument
        Dim iNumber As Integer = 1
        Do While AcadApplication.s_oDocuments.Exists(Function(d) d.Name = "Drawing" & iNumber.ToString & ".dwg")
            iNumber += 1
        Loop
        Dim oDoc As New AcadDocument("Drawing" & iNumber.ToString & ".dwg", TemplateFileName)
        AcadApplication.s_oDocuments.Add(oDoc)
        AcadApplication.s_oActiveDocument = oDoc
        Return oDoc
    End Function

    ''' <summary>Opens a drawing and makes it active; a drawing already open is made active.</summary>
    Public Function Open(ByVal Name As String, Optional ByVal [ReadOnly] As Object = Nothing, Optional ByVal Password As Object = Nothing) As AcadDocument
        Dim sFullName As String = Path.GetFullPath(Name)
        Dim oDoc As AcadDocument = AcadApplication.s_oDocuments.Find(Function(d) String.Equals(d.FullName, sFullName, StringComparison.OrdinalIgnoreCase))
        If oDoc Is Nothing Then
            If Not File.Exists(sFullName) Then Throw New COMException("Error opening " & Name)
            oDoc = New AcadDocument(sFullName)
            AcadApplication.s_oDocuments.Add(oDoc)
        End If
        AcadApplication.s_oActiveDocument = oDoc
        Return oDoc
    End Function

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return AcadApplication.s_oDocuments.ToList.GetEnumerator
    End Function

End Class
