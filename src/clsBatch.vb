''' <summary>
''' Runs each action of the form over the drawings of dtFiles through AutoCAD, late bound.
''' </summary>
Public Class clsBatch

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

    Public Sub New(ByVal frm As Form1)
        m_frm = frm
    End Sub

    Public Function IsProcessRunning(ByVal sName As String) As Integer
        Throw New NotImplementedException("Issue 3: AutoCAD connection")
    End Function

    Public Function GetAutoCAD(ByVal iYear As Integer, ByVal bVisible As Boolean) As Boolean
        Throw New NotImplementedException("Issue 3: AutoCAD connection")
    End Function

    Public Function SetOrAddActiveDoc() As Boolean
        Throw New NotImplementedException("Issue 3: AutoCAD connection")
    End Function

    Public Function GetActiveDocFullName() As String
        Throw New NotImplementedException("Issue 3: AutoCAD connection")
    End Function

    Public Function GetActiveDocPath() As String
        Throw New NotImplementedException("Issue 3: AutoCAD connection")
    End Function

    Public Function GetAllOpenDocumentFullNames() As DataTable
        Throw New NotImplementedException("Issue 3: AutoCAD connection")
    End Function

    Public Sub CloseAllDocuments(ByVal bSave As Boolean)
        Throw New NotImplementedException("Issue 3: AutoCAD connection")
    End Sub

    Public Function GetPlotDevices() As Object()
        Throw New NotImplementedException("Issue 3: AutoCAD connection")
    End Function

    Public Function GetPlotStyleTable() As Object()
        Throw New NotImplementedException("Issue 3: AutoCAD connection")
    End Function

    Public Function GetMediaSizes() As Object()
        Throw New NotImplementedException("Issue 3: AutoCAD connection")
    End Function

    Public Function Item(ByVal sCanonicalMediaName As String) As String
        Throw New NotImplementedException("Issue 3: AutoCAD connection")
    End Function

    Public Property AcadFileDiaVar() As Integer
        Get
            Throw New NotImplementedException("Issue 3: AutoCAD connection")
        End Get
        Set(ByVal value As Integer)
            Throw New NotImplementedException("Issue 3: AutoCAD connection")
        End Set
    End Property

    Public Property BackgroundPlotVar() As Integer
        Get
            Throw New NotImplementedException("Issue 3: AutoCAD connection")
        End Get
        Set(ByVal value As Integer)
            Throw New NotImplementedException("Issue 3: AutoCAD connection")
        End Set
    End Property

    Public Sub SetUserDGV1_BatchResults(ByVal dgv As DataGridView)
        Throw New NotImplementedException("Issue 3: AutoCAD connection")
    End Sub

    Public Sub StartBatch_List_Block_Definitions()
        Throw New NotImplementedException("Issue 3: List Block Definitions")
    End Sub

    Public Sub StartBatchPrint()
        Throw New NotImplementedException("Issue 5: Plot / Export and Zip")
    End Sub

    Public Sub StartBatchExport()
        Throw New NotImplementedException("Issue 5: Plot / Export and Zip")
    End Sub

    Public Sub StartBatchZip()
        Throw New NotImplementedException("Issue 5: Plot / Export and Zip")
    End Sub

    Public Sub StartBatch_System_Variables(ByVal sXmlPathWithoutExtension As String)
        Throw New NotImplementedException("Issue 6: drawing tools")
    End Sub

    Public Sub StartBatch_Purge_And_Audit()
        Throw New NotImplementedException("Issue 6: drawing tools")
    End Sub

    Public Sub StartBatch_List_XData()
        Throw New NotImplementedException("Issue 6: drawing tools")
    End Sub

    Public Function Get_PlotConfigurations() As DataTable
        Throw New NotImplementedException("Issue 6: drawing tools")
    End Function

    Public Sub StartBatch_Import_Page_Setup(ByVal dgvPageSetups As DataGridView)
        Throw New NotImplementedException("Issue 6: drawing tools")
    End Sub

    Public Sub StartBatch_Rename_Block_Definitions()
        Throw New NotImplementedException("Issue 7: block tools")
    End Sub

    Public Sub StartBatch_List_Block_References()
        Throw New NotImplementedException("Issue 7: block tools")
    End Sub

    Public Sub StartBatch_Replace_Blocks()
        Throw New NotImplementedException("Issue 7: block tools")
    End Sub

    Public Sub StartBatch_Arrange_Blocks()
        Throw New NotImplementedException("Issue 7: block tools")
    End Sub

    Public Sub StartBatch_Insert_All_Blocks()
        Throw New NotImplementedException("Issue 7: block tools")
    End Sub

End Class
