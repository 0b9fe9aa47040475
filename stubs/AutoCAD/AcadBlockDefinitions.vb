' Stand-in for AutoCAD's ActiveX object model (AutoCAD can't be had here): deleting a block
' definition, that is its BLOCK..ENDBLK run in the BLOCKS section and its BLOCK_RECORD table entry.
' As in AutoCAD, a layout's block or a block that is inserted somewhere can't be deleted.

Imports System.Runtime.InteropServices

Partial Public Class AcadBlock

    Public Sub Delete()
        Dim oDrawing As DxfDrawing = Document.Drawing
        If IsLayout OrElse oDrawing.Sections.Exists(Function(s) s.Objects.Exists(Function(o) o.Type = "INSERT" AndAlso String.Equals(o.GetValue(2), m_sName, StringComparison.OrdinalIgnoreCase))) Then
            Throw New COMException("Object is referenced by other object(s)")
        End If
        Dim iStart, iEnd As Integer
        Dim oObjects As List(Of DxfObject) = oDrawing.BlockRange(m_sName, iStart, iEnd)
        oObjects.RemoveRange(iStart - 1, iEnd - iStart + 2)
        oDrawing.Section("TABLES").Objects.RemoveAll(Function(o) o.Type = "BLOCK_RECORD" AndAlso String.Equals(o.GetValue(2), m_sName, StringComparison.OrdinalIgnoreCase))
    End Sub

End Class
