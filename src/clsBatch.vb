Imports System.IO

''' <summary>
''' Runs each action of the form over the drawings of dtFiles through AutoCAD, late bound. This
''' file holds the connection, the lists read from AutoCAD and the per-drawing loop; the actions
''' are in clsBatch.Plot.vb, clsBatch.Tools.vb and clsBatch.Blocks.vb.
''' </summary>
Partial Public Class clsBatch

    Public Event clsAcadLateBind_ClassMessage(ByVal sMessage As String)

    Public dtFiles As DataTable
    Public sPrinterName As String
    Public PlotterName As String
    Public sPaperName As String
    Public sExportedFileLocation As String
    Public sZipFileName As String
    Public sZipFileLocation As String
    Public bExport As Boolean
    Public bUseInitialFileLocationExport As Boolean
    Public bZipFilesIndividually As Boolean
    Public iPlotArea As Integer
    Public iNumberCopies As Short
    Public m_cntrPrintSheetOptions As Control.ControlCollection

    Private ReadOnly m_frm As Form1
    ''' <summary>AutoCAD.Application, late bound.</summary>
    Private m_oAcad As Object
    Private m_dgvBatchResults As DataGridView
    ''' <summary>The Batch Results rows of the running action (see NewBatchResults).</summary>
    Private m_dtResults As DataTable

    Public Sub New(ByVal frm As Form1)
        m_frm = frm
    End Sub

    Public Function IsProcessRunning(ByVal sName As String) As Integer
        Return Process.GetProcessesByName(sName).Length
    End Function

    ''' <summary>Connects to the running AutoCAD of that release, or starts one; False when
    ''' neither answers.</summary>
    Public Function GetAutoCAD(ByVal iYear As Integer, ByVal bVisible As Boolean) As Boolean
        Dim sProgId As String
        Select Case iYear
            Case 2009 : sProgId = "AutoCAD.Application.17.2"
            Case Else : Return False
        End Select
        Try
            m_oAcad = GetObject(, sProgId)
        Catch
            Try
                m_oAcad = CreateObject(sProgId)
            Catch
                m_oAcad = Nothing
                Return False
            End Try
        End Try
        m_oAcad.Visible = bVisible
        Return True
    End Function

    ''' <summary>Makes sure AutoCAD has an active drawing (a new one when none is open).</summary>
    Public Function SetOrAddActiveDoc() As Boolean
        If m_oAcad Is Nothing Then Return False
        If m_oAcad.Documents.Count = 0 Then m_oAcad.Documents.Add()
        Return m_oAcad.ActiveDocument IsNot Nothing
    End Function

    Public Function GetActiveDocFullName() As String
        Return m_oAcad.ActiveDocument.FullName
    End Function

    Public Function GetActiveDocPath() As String
        If m_oAcad Is Nothing OrElse m_oAcad.ActiveDocument Is Nothing Then Return ""
        Return m_oAcad.ActiveDocument.Path
    End Function

    ''' <summary>The saved drawings open in AutoCAD, one row each.</summary>
    Public Function GetAllOpenDocumentFullNames() As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("Path and File Name", GetType(String))
        If m_oAcad Is Nothing Then Return dt
        For i As Integer = 0 To m_oAcad.Documents.Count - 1
            Dim sFullName As String = m_oAcad.Documents.Item(i).FullName
            If sFullName <> "" Then dt.Rows.Add(sFullName)
        Next
        Return dt
    End Function

    Public Sub CloseAllDocuments(ByVal bSave As Boolean)
        For i As Integer = m_oAcad.Documents.Count - 1 To 0 Step -1
            m_oAcad.Documents.Item(i).Close(bSave)
        Next
    End Sub

    Public Function GetPlotDevices() As Object()
        Return m_oAcad.ActiveDocument.ActiveLayout.GetPlotDeviceNames()
    End Function

    Public Function GetPlotStyleTable() As Object()
        Return m_oAcad.ActiveDocument.ActiveLayout.GetPlotStyleTableNames()
    End Function

    ''' <summary>The media of PlotterName, as canonical names (set on the active layout).</summary>
    Public Function GetMediaSizes() As Object()
        Dim oLayout As Object = m_oAcad.ActiveDocument.ActiveLayout
        oLayout.ConfigName = PlotterName
        Return oLayout.GetCanonicalMediaNames()
    End Function

    ''' <summary>The name shown to the user for a canonical media name of the chosen device.</summary>
    Public Function Item(ByVal sCanonicalMediaName As String) As String
        Return m_oAcad.ActiveDocument.ActiveLayout.GetLocaleMediaName(sCanonicalMediaName)
    End Function

    Public Property AcadFileDiaVar() As Integer
        Get
            If m_oAcad Is Nothing Then Return 0
            Return CInt(m_oAcad.ActiveDocument.GetVariable("FILEDIA"))
        End Get
        Set(ByVal value As Integer)
            If m_oAcad IsNot Nothing AndAlso m_oAcad.ActiveDocument IsNot Nothing Then m_oAcad.ActiveDocument.SetVariable("FILEDIA", CShort(value))
        End Set
    End Property

    Public Property BackgroundPlotVar() As Integer
        Get
            If m_oAcad Is Nothing Then Return 0
            Return CInt(m_oAcad.ActiveDocument.GetVariable("BACKGROUNDPLOT"))
        End Get
        Set(ByVal value As Integer)
            If m_oAcad IsNot Nothing AndAlso m_oAcad.ActiveDocument IsNot Nothing Then m_oAcad.ActiveDocument.SetVariable("BACKGROUNDPLOT", CShort(value))
        End Set
    End Property

    Public Sub SetUserDGV1_BatchResults(ByVal dgv As DataGridView)
        m_dgvBatchResults = dgv
    End Sub

    ''' <summary>A new Batch Results table with these text columns, shown in the form's Batch
    ''' Results grid (an action may add typed columns to it before adding rows).</summary>
    Private Function NewBatchResults(ByVal ParamArray sColumns() As String) As DataTable
        m_dtResults = New DataTable
        For Each sColumn As String In sColumns
            m_dtResults.Columns.Add(sColumn, GetType(String))
        Next
        SetUserDGV1_BatchResults(m_frm.UserDGV1_BatchResults.DataGridView1)
        m_dgvBatchResults.DataSource = m_dtResults
        Return m_dtResults
    End Function

    ''' <summary>Adds one Batch Results row, values in column order.</summary>
    Private Sub AddBatchResult(ByVal ParamArray oValues() As Object)
        m_dtResults.Rows.Add(oValues)
    End Sub

    ''' <summary>
    ''' The per-drawing loop of every action. For each row of dtFiles: stops on Cancel (btnExit's
    ''' caption back to "Exit"); takes the drawing already open in AutoCAD (always so for All Open
    ''' Drawings and Active Drawing) or opens it; runs fnAction(document, row), whose return is
    ''' the row's Status; writes Status and Date; closes, unsaved, what it opened (an action that
    ''' changes a drawing saves it itself). A missing file gets "File not found.", an error its
    ''' message, and the loop goes on. Returns False when cancelled.
    ''' </summary>
    Private Function ProcessFiles(ByVal fnAction As Func(Of Object, DataRow, String)) As Boolean
        Dim bOpenSource As Boolean = m_frm.tabFileSelection.SelectedTab.Text = "All Open Drawings" OrElse
                                     m_frm.tabFileSelection.SelectedTab.Text = "Active Drawing"
        Dim iFile As Integer = 0
        For Each drFile As DataRow In dtFiles.Rows
            iFile += 1
            Application.DoEvents()
            If m_frm.btnExit.Text = "Exit" Then Return False
            Dim sPath As String = drFile.Item("Path and File Name").ToString
            RaiseEvent clsAcadLateBind_ClassMessage("Processing " & iFile.ToString & " of " & dtFiles.Rows.Count.ToString & ": " & Path.GetFileName(sPath))
            Dim oDoc As Object = FindOpenDocument(sPath)
            Dim bOpened As Boolean = False
            Try
                If oDoc Is Nothing AndAlso (bOpenSource OrElse Not File.Exists(sPath)) Then
                    drFile.Item("Status") = "File not found."
                Else
                    If oDoc Is Nothing Then
                        drFile.Item("Status") = "Opening..."
                        oDoc = m_oAcad.Documents.Open(sPath)
                        bOpened = True
                    Else
                        oDoc.Activate()
                    End If
                    drFile.Item("Status") = fnAction(oDoc, drFile)
                End If
            Catch ex As Exception
                drFile.Item("Status") = "Error: " & ex.Message
            Finally
                If bOpened Then oDoc.Close(False)
            End Try
            drFile.Item("Date") = Now
        Next
        Return True
    End Function

    ''' <summary>The document open in AutoCAD with that path and file name; Nothing when none.</summary>
    Private Function FindOpenDocument(ByVal sFullName As String) As Object
        For i As Integer = 0 To m_oAcad.Documents.Count - 1
            Dim oDoc As Object = m_oAcad.Documents.Item(i)
            If String.Equals(oDoc.FullName, sFullName, StringComparison.OrdinalIgnoreCase) Then Return oDoc
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' List Block Definitions: one Batch Results row per block definition of each drawing (the
    ''' layouts left out, xrefs only with "Include xref"), followed by a row per entity inside it when
    ''' "List entities' properties inside blocks" is checked. With "Detect empty block definition"
    ''' each empty definition is offered for deletion; a drawing that lost one is saved. Drawings
    ''' that did not get "Done." are listed at the end with their status.
    ''' </summary>
    Public Sub StartBatch_List_Block_Definitions()
        NewBatchResults("Path and File Name", "Status", "Block Name", "Entity Count", "Xref", "Entity Type", "Layer", "Handle", "Nested Block Name")
        ProcessFiles(Function(oDoc, drFile)
                         Dim bDeleted As Boolean = False
                         For Each oBlock As Object In oDoc.Blocks
                             Dim sName As String = oBlock.Name
                             Dim iCount As Integer = oBlock.Count
                             Dim bXref As Boolean = oBlock.IsXRef
                             If oBlock.IsLayout OrElse (bXref AndAlso Not m_frm.chkListBlockDefinitions_IncludeXref.Checked) Then Continue For
                             Dim sStatus As String = ""
                             If iCount = 0 AndAlso Not bXref AndAlso m_frm.chkListBlockDefinitions_DetectEmptyBlockDefinition.Checked Then
                                 If MsgBox("The block definition """ & sName & """ in " & oDoc.Name & " is empty." & vbCrLf & "Delete it?",
                                           MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "List Block Definitions") = MsgBoxResult.Yes Then
                                     oBlock.Delete()
                                     bDeleted = True
                                     sStatus = "Deleted."
                                 End If
                             End If
                             AddBatchResult(oDoc.FullName, sStatus, sName, iCount, If(bXref, "Yes", "No"))
                             If iCount > 0 AndAlso m_frm.chkListBlockDefinitions_ListEntitiesPropertiesInsideBlocks.Checked Then
                                 For Each oEntity As Object In oBlock
                                     AddBatchResult(oDoc.FullName, "", sName, "", "", oEntity.ObjectName, oEntity.Layer, oEntity.Handle,
                                                    If(oEntity.ObjectName = "AcDbBlockReference", oEntity.Name, ""))
                                 Next
                             End If
                         Next
                         If bDeleted Then oDoc.Save()
                         Return "Done."
                     End Function)
        For Each drFile As DataRow In dtFiles.Rows
            If drFile.Item("Status").ToString <> "Done." Then AddBatchResult(drFile.Item("Path and File Name"), drFile.Item("Status"))
        Next
    End Sub

End Class
