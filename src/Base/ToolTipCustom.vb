Namespace ToolTipCustom

    Public Enum ToolTipLocation
        [Next]
    End Enum

    ''' <summary>A tool tip with a bold title line and an optional second line.</summary>
    Public Class ToolTipCustom
        Inherits ComponentModel.Component

        Private ReadOnly m_oToolTip As New ToolTip

        Public Sub SetToolTip(ByVal ctrl As Control, ByVal sTitle As String, ByVal sText As String, _
                              ByVal bShowAlways As Boolean, ByVal eLocation As ToolTipLocation)
            ' ShowAlways belongs to the one inner ToolTip, so the value from the latest call
            ' applies to every control it serves.
            m_oToolTip.ShowAlways = bShowAlways
            ' VB treats Nothing as equal to "", so with no text only the title shows; otherwise
            ' the text goes on a second line.
            If sText = "" Then
                m_oToolTip.SetToolTip(ctrl, sTitle)
            Else
                m_oToolTip.SetToolTip(ctrl, sTitle & vbCrLf & sText)
            End If
        End Sub

    End Class

End Namespace
