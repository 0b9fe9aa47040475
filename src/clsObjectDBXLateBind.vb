Imports System.Text.RegularExpressions

''' <summary>
''' A hidden AutoCAD session of its own and an ObjectDBX document from it, late bound, for
''' Replace Text.
''' </summary>
Public Class clsObjectDBXLateBind

    Public Document As Object
    ''' <summary>AutoCAD.Application of the hidden session, late bound.</summary>
    Private m_oAcad As Object

    Public Sub New(ByVal sExitButtonText As String)
    End Sub

    ''' <summary>"No" while the hidden session answers; "Yes" when it is visible, "Error" when it
    ''' is gone or was never made.</summary>
    Public Function IsAutoCADVisible() As String
        Try
            Return If(m_oAcad.Visible, "Yes", "No")
        Catch
            Return "Error"
        End Try
    End Function

    Public Function IsProcessRunning(ByVal sName As String) As Integer
        Return Process.GetProcessesByName(sName).Length
    End Function

    ''' <summary>Starts a new AutoCAD session of that release (not the user's).</summary>
    Public Function CreateAutoCAD(ByVal iYear As Integer, ByVal bVisible As Boolean) As Boolean
        If iYear <> 2009 Then Return False
        Try
            m_oAcad = CreateObject("AutoCAD.Application.17.2")
            m_oAcad.Visible = bVisible
        Catch
            m_oAcad = Nothing
            Return False
        End Try
        Return True
    End Function

    Public Function GetObjectDBX(ByVal iYear As Integer) As Boolean
        If iYear <> 2009 Then Return False
        Try
            Document = m_oAcad.GetInterfaceObject("ObjectDBX.AxDbDocument.17")
        Catch
            Document = Nothing
            Return False
        End Try
        Return True
    End Function

    Public Function OpenDoc(ByVal sPath As String) As Boolean
        Try
            Document.Open(sPath)
        Catch
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Looks for each find text (from index 1) in the texts and mtexts of model space, paper space
    ''' and the block definitions and in the attributes of the block references of model and paper
    ''' space, as asked; an empty find text finds every text. Each text that matches gets one row
    ''' in dtResults with its text after all the pairs; with bReplace it is changed too (the caller
    ''' saves). False when nothing matched or the search failed (nErrNum).
    ''' </summary>
    Public Function SearchReplaceText(ByVal dtResults As DataTable, ByRef iMatches As Long, ByRef nErrNum As Long, _
                                      ByVal sFind() As String, ByVal sReplace() As String, ByVal bCaseSensitive As Boolean, _
                                      ByVal bWholeWord As Boolean, ByVal bTextModel As Boolean, ByVal bTextPaper As Boolean, _
                                      ByVal bTextBlocks As Boolean, ByVal bAttModel As Boolean, ByVal bAttPaper As Boolean, _
                                      ByVal bAddBlockList As Boolean, ByVal bReplace As Boolean) As Boolean
        Dim colTexts As New List(Of Object)
        iMatches = 0
        nErrNum = 0
        Try
            AddTexts(colTexts, Document.ModelSpace, bTextModel, bAttModel)
            AddTexts(colTexts, Document.PaperSpace, bTextPaper, bAttPaper)
            For Each oBlock As Object In Document.Blocks
                If Not oBlock.IsLayout And Not oBlock.IsXRef Then AddTexts(colTexts, oBlock, bTextBlocks, False)
            Next

            For Each oText As Object In colTexts
                Dim sOld As String = oText.TextString
                Dim sNew As String = sOld
                Dim bFound As Boolean = False
                For i As Integer = 1 To Math.Min(UBound(sFind), UBound(sReplace))
                    Dim sReplaceText As String = sReplace(i)
                    If sFind(i) = "" Then
                        sNew = sReplaceText
                        bFound = True
                    Else
                        Dim sPattern As String = Regex.Escape(sFind(i))
                        If bWholeWord Then sPattern = "(?<!\w)" & sPattern & "(?!\w)"
                        Dim oRegex As New Regex(sPattern, If(bCaseSensitive, RegexOptions.None, RegexOptions.IgnoreCase))
                        If oRegex.IsMatch(sNew) Then
                            sNew = oRegex.Replace(sNew, Function(m) sReplaceText)
                            bFound = True
                        End If
                    End If
                Next
                If bFound Then
                    If bReplace Then oText.TextString = sNew
                    iMatches += 1
                    With dtResults.Rows.Add
                        .Item("Path and File Name") = Document.Name
                        .Item("Status") = If(bReplace, "Replaced", "Text found")
                        .Item("Date") = Now
                        .Item("Sel.") = True
                        .Item("Old Text") = sOld
                        .Item("New Text") = sNew
                        .Item("Layer Name") = oText.Layer
                        .Item("Handle") = oText.Handle
                    End With
                End If
            Next
        Catch
            nErrNum = Err.Number
            Return False
        End Try
        Return iMatches > 0
    End Function

    ''' <summary>The texts and mtexts of a block (bTexts) and the attributes of its block
    ''' references (bAttributes).</summary>
    Private Sub AddTexts(ByVal colTexts As List(Of Object), ByVal oBlock As Object, ByVal bTexts As Boolean, ByVal bAttributes As Boolean)
        For Each oEntity As Object In oBlock
            Select Case oEntity.ObjectName
                Case "AcDbText", "AcDbMText"
                    If bTexts Then colTexts.Add(oEntity)
                Case "AcDbBlockReference"
                    If bAttributes AndAlso oEntity.HasAttributes Then colTexts.AddRange(oEntity.GetAttributes())
            End Select
        Next
    End Sub

    ''' <summary>Sets the text of the entity with that handle; False when there is none.</summary>
    Public Function SearchReplaceByHandle(ByVal sHandle As String, ByVal sNewText As String) As Boolean
        Try
            Document.HandleToObject(sHandle).TextString = sNewText
        Catch
            Return False
        End Try
        Return True
    End Function

    Public Sub Save()
        Document.SaveAs(Document.Name)
    End Sub

    ''' <summary>Ends the hidden session.</summary>
    Public Sub CloseAutoCAD()
        Document = Nothing
        If m_oAcad IsNot Nothing Then m_oAcad.Quit()
    End Sub

End Class
