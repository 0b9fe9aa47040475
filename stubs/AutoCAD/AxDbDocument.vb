' Stand-in for AutoCAD's ActiveX object model (AutoCAD can't be had here): the ObjectDBX document
' (a drawing read and written without opening it in the editor), got through the session's
' GetInterfaceObject as in AutoCAD, and the session's Quit. Its content is an AcadDocument of its
' own, outside the session's open documents.

Imports System.Runtime.InteropServices

<ProgId("ObjectDBX.AxDbDocument.17")>
Public Class AxDbDocument

    Private m_oDoc As AcadDocument

    ''' <summary>Reads the drawing file, which replaces the one read before.</summary>
    Public Sub Open(ByVal FileName As String, Optional ByVal Password As Object = Nothing)
        m_oDoc = New AcadDocument(FileName)
    End Sub

    Public Sub SaveAs(ByVal FileName As String, Optional ByVal vSecurityParams As Object = Nothing)
        m_oDoc.SaveAs(FileName)
    End Sub

    ''' <summary>The path and file name of the drawing read.</summary>
    Public ReadOnly Property Name() As String
        Get
            Return m_oDoc.FullName
        End Get
    End Property

    Public ReadOnly Property ModelSpace() As AcadBlock
        Get
            Return m_oDoc.ModelSpace
        End Get
    End Property

    Public ReadOnly Property PaperSpace() As AcadBlock
        Get
            Return m_oDoc.PaperSpace
        End Get
    End Property

    Public ReadOnly Property Blocks() As AcadBlocks
        Get
            Return m_oDoc.Blocks
        End Get
    End Property

    ''' <summary>The entity with that handle, in the block whose entities hold it.</summary>
    Public Function HandleToObject(ByVal Handle As String) As Object
        Dim oObject As DxfObject = m_oDoc.Drawing.FindByHandle(Handle)
        If oObject Is Nothing Then Throw New COMException("Unknown handle " & Handle)
        Dim oBlocks As List(Of DxfObject) = m_oDoc.Drawing.Section("BLOCKS").Objects
        Dim i As Integer = oBlocks.IndexOf(oObject)
        If i >= 0 Then Return New AcadEntity(New AcadBlock(m_oDoc, oBlocks.Take(i + 1).Last(Function(o) o.Type = "BLOCK").GetValue(2)), oObject)
        Return New AcadEntity(If(oObject.IsPaperSpace, m_oDoc.PaperSpace, m_oDoc.ModelSpace), oObject)
    End Function

End Class

Partial Public Class AcadApplication

    ''' <summary>Set by Quit: the session has ended for this connection.</summary>
    Private m_bQuit As Boolean

    ''' <summary>An object of the stand-in's class with that ProgId (ObjectDBX.AxDbDocument.17).</summary>
    Public Function GetInterfaceObject(ByVal ProgID As String) As Object
        Dim oType As Type = GetType(AcadApplication).Assembly.GetTypes.FirstOrDefault(
            Function(t) t.GetCustomAttributes(GetType(ProgIdAttribute), False).Cast(Of ProgIdAttribute).Any(Function(a) a.Value = ProgID))
        If oType Is Nothing Then Throw New COMException("Problem in loading application " & ProgID)
        Return Activator.CreateInstance(oType)
    End Function

    ''' <summary>Ends the session of this connection; the running acad (the user's, which
    ''' CreateObject joins here) goes on.</summary>
    Public Sub Quit()
        m_bQuit = True
    End Sub

End Class
