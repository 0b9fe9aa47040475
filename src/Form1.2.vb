Imports System.Drawing.Printing
Imports Ionic.Zip
Imports Base
Imports ToolTipCustom

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The drawings named in the chosen column of the chosen workbook, in one column "Path and File
    ''' Name"; Nothing when nothing can be read, after telling the user why.
    ''' </summary>
    Private Function ReadCellsFromExcelFile() As DataTable
        Throw New NotImplementedException("Issue 4: Excel")
    End Function

    ''' <summary>Writes each drawing's Status into the sheet beside its name.</summary>
    Private Sub MarkCellsInExcelFile(ByVal dtFiles As DataTable)
        Throw New NotImplementedException("Issue 4: Excel")
    End Sub

End Class
