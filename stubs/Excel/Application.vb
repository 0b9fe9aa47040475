' Stand-in for Excel, which can't be had here (not a rebuild of it): Excel.Application with only the
' members that Base.clsExcel and clsDGV_to_XLS call, by Excel's names, on real .xlsx files (ClosedXML).
' "The running Excel" is a process named EXCEL started by the launcher stubs/Excel/excel; the
' workbooks open in it are the paths after "--" on its command line. What Excel would show on screen
' goes to a file: a changed workbook is saved in place, a new one into ~/Documents/Excel stand-in.
Imports System.Runtime.InteropServices
Imports ClosedXML.Excel

<ProgId("Excel.Application")>
Public Class Application

    ' Every CreateObject/GetObject makes a new Application, so the session lives in Shared fields.
    Private Shared s_iPid As Integer = -1
    Private Shared ReadOnly s_colWorkbooks As New List(Of Workbook)

    Public Sub New()
        ' The newest EXCEL process that is still running (a process that ended has no command line).
        Dim sArgs() As String = {}
        Dim iPid As Integer = 0
        For Each oProcess As Process In Process.GetProcessesByName("EXCEL").OrderBy(Function(p) p.StartTime)
            Dim sCommandLine As String = File.ReadAllText("/proc/" & oProcess.Id & "/cmdline")
            If sCommandLine <> "" Then
                iPid = oProcess.Id
                sArgs = sCommandLine.TrimEnd(ChrW(0)).Split(ChrW(0))
            End If
        Next

        ' Mono's GetObject creates like CreateObject; like Excel's, it finds only a running Excel.
        If iPid = 0 AndAlso New StackTrace().GetFrames().Any(Function(f) f.GetMethod.Name = "GetObject" AndAlso
                f.GetMethod.DeclaringType Is GetType(Microsoft.VisualBasic.Interaction)) Then
            Throw New COMException("Operation unavailable: Excel is not running.", &H800401E3)
        End If

        If iPid <> s_iPid Then
            s_iPid = iPid
            s_colWorkbooks.Clear()
            For Each sPath As String In sArgs.SkipWhile(Function(s) s <> "--").Skip(1)
                s_colWorkbooks.Add(New Workbook(Path.GetFileName(sPath), sPath))
            Next
        End If
    End Sub

    Public ReadOnly Property Workbooks() As Workbooks
        Get
            Return New Workbooks(s_colWorkbooks)
        End Get
    End Property

    ''' <summary>Showing Excel writes the workbooks not on screen yet to their files.</summary>
    Public WriteOnly Property Visible() As Boolean
        Set(ByVal value As Boolean)
            If value Then s_colWorkbooks.ForEach(Sub(w) w.Show())
        End Set
    End Property

End Class

Public Class Workbooks
    Implements IEnumerable

    Private ReadOnly m_colWorkbooks As List(Of Workbook)
    Private Shared s_iBook As Integer

    Friend Sub New(ByVal colWorkbooks As List(Of Workbook))
        m_colWorkbooks = colWorkbooks
    End Sub

    ''' <summary>A new workbook BookN with one sheet; N is the next not yet in the output folder.</summary>
    Public Function Add() As Workbook
        Do
            s_iBook += 1
        Loop While File.Exists(Path.Combine(Workbook.NewWorkbookFolder, "Book" & s_iBook & ".xlsx"))
        Dim oWorkbook As New Workbook("Book" & s_iBook, Nothing)
        m_colWorkbooks.Add(oWorkbook)
        Return oWorkbook
    End Function

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return m_colWorkbooks.ToList().GetEnumerator()
    End Function

End Class

Public Class Workbook

    Friend Shared ReadOnly NewWorkbookFolder As String =
        Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "Documents", "Excel stand-in")

    Private ReadOnly m_oBook As XLWorkbook
    Private ReadOnly m_sName As String
    Private ReadOnly m_sFullName As String
    Private m_sFile As String
    Private m_bOnScreen As Boolean

    ''' <summary>The workbook in the file sFile, or with sFile Nothing the new workbook sName.</summary>
    Friend Sub New(ByVal sName As String, ByVal sFile As String)
        m_sName = sName
        m_sFullName = If(sFile, sName)
        m_sFile = sFile
        If sFile Is Nothing Then
            m_oBook = New XLWorkbook()
            m_oBook.AddWorksheet("Sheet1")
        Else
            m_oBook = New XLWorkbook(sFile)
            m_bOnScreen = True
        End If
    End Sub

    Public ReadOnly Property Name() As String
        Get
            Return m_sName
        End Get
    End Property

    Public ReadOnly Property FullName() As String
        Get
            Return m_sFullName
        End Get
    End Property

    ''' <summary>A sheet by its position from 1 or by its name.</summary>
    Public ReadOnly Property Worksheets(ByVal oIndex As Object) As Worksheet
        Get
            Dim oSheet As IXLWorksheet = Nothing
            If TypeOf oIndex Is String Then
                m_oBook.Worksheets.TryGetWorksheet(CStr(oIndex), oSheet)
            ElseIf CInt(oIndex) >= 1 And CInt(oIndex) <= m_oBook.Worksheets.Count Then
                oSheet = m_oBook.Worksheet(CInt(oIndex))
            End If
            If oSheet Is Nothing Then Throw New COMException("Invalid index.", &H8002000B)
            Return New Worksheet(Me, oSheet)
        End Get
    End Property

    Public ReadOnly Property ActiveSheet() As Worksheet
        Get
            Return New Worksheet(Me, If(m_oBook.Worksheets.FirstOrDefault(Function(s) s.TabActive), m_oBook.Worksheet(1)))
        End Get
    End Property

    ''' <summary>Puts the workbook on "screen": writes it to its file.</summary>
    Friend Sub Show()
        If m_bOnScreen Then Exit Sub
        m_bOnScreen = True
        Directory.CreateDirectory(NewWorkbookFolder)
        m_sFile = Path.Combine(NewWorkbookFolder, m_sName & ".xlsx")
        m_oBook.SaveAs(m_sFile)
    End Sub

    ''' <summary>A change to a workbook on screen shows at once: its file is written again.</summary>
    Friend Sub Changed()
        If m_bOnScreen Then m_oBook.SaveAs(m_sFile)
    End Sub

End Class

Public Class Worksheet

    Private ReadOnly m_oWorkbook As Workbook
    Private ReadOnly m_oSheet As IXLWorksheet

    Friend Sub New(ByVal oWorkbook As Workbook, ByVal oSheet As IXLWorksheet)
        m_oWorkbook = oWorkbook
        m_oSheet = oSheet
    End Sub

    ''' <summary>One cell; the column is a number or letters, as in Excel.</summary>
    Public ReadOnly Property Cells(ByVal iRow As Integer, ByVal oColumn As Object) As Range
        Get
            If TypeOf oColumn Is String AndAlso Not IsNumeric(oColumn) Then
                Return New Range(m_oWorkbook, m_oSheet.Cell(iRow, CStr(oColumn)))
            End If
            Return New Range(m_oWorkbook, m_oSheet.Cell(iRow, CInt(oColumn)))
        End Get
    End Property

    Public ReadOnly Property Hyperlinks() As Hyperlinks
        Get
            Return New Hyperlinks(m_oWorkbook)
        End Get
    End Property

End Class

Public Class Range

    Private ReadOnly m_oWorkbook As Workbook
    Friend ReadOnly Cell As IXLCell

    Friend Sub New(ByVal oWorkbook As Workbook, ByVal oCell As IXLCell)
        m_oWorkbook = oWorkbook
        Cell = oCell
    End Sub

    ''' <summary>Nothing for an empty cell, as Excel's Empty.</summary>
    Public Property Value() As Object
        Get
            If Cell.IsEmpty() Then Return Nothing
            Return Cell.Value
        End Get
        Set(ByVal value As Object)
            Cell.Value = value
            m_oWorkbook.Changed()
        End Set
    End Property

    Public Function Offset(ByVal iRowOffset As Integer, ByVal iColumnOffset As Integer) As Range
        Return New Range(m_oWorkbook, Cell.CellRight(iColumnOffset).CellBelow(iRowOffset))
    End Function

End Class

Public Class Hyperlinks

    Private ReadOnly m_oWorkbook As Workbook

    Friend Sub New(ByVal oWorkbook As Workbook)
        m_oWorkbook = oWorkbook
    End Sub

    ''' <summary>Links the cell Anchor to Address; an empty cell shows the address.</summary>
    Public Sub Add(ByVal Anchor As Range, ByVal Address As String)
        If Anchor.Cell.IsEmpty() Then Anchor.Cell.Value = Address
        Anchor.Cell.Hyperlink = New XLHyperlink(New Uri(Address, UriKind.RelativeOrAbsolute))
        m_oWorkbook.Changed()
    End Sub

End Class
