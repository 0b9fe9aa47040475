Namespace Base

    ''' <summary>Appends dated lines to the program's log in the user's application-data folder.</summary>
    Public Class clsLogToFile

        Public Enum Title
            Information
            Warning
            [Error]
            Closing
        End Enum

        ''' <summary>
        ''' The path is rebuilt on each read, and GetUserDataDirectoryPath creates the folder when
        ''' it is missing, so the folder exists before any append.
        ''' </summary>
        Public Shared ReadOnly Property LogFilePath() As String
            Get
                Return IO.Path.Combine(clsUtil.GetUserDataDirectoryPath(), "Log.txt")
            End Get
        End Property

        Public Shared Sub WriteToErrorLog(ByVal eTitle As Title, ByVal sText As String, ByVal sDetails As String)
            ' An entry is one line of four tab-separated fields: time, title, text, details.
            ' AppendAllText creates the file on the first write. Line breaks inside sDetails, such
            ' as a stack trace, continue the entry on further lines.
            IO.File.AppendAllText(LogFilePath, Now.ToString("yyyy-MM-dd HH:mm:ss") & vbTab & eTitle.ToString & vbTab & _
                                  sText & vbTab & sDetails & Environment.NewLine)
        End Sub

    End Class

    ''' <summary>Opens the log that clsLogToFile writes.</summary>
    Public Class LogButton
        Inherits Button

        Public Sub New()
            Text = "Log"
        End Sub

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            ' A first entry is written so that the shell has a file to open with the program
            ' associated with .txt files.
            If Not IO.File.Exists(clsLogToFile.LogFilePath) Then
                clsLogToFile.WriteToErrorLog(clsLogToFile.Title.Information, "Log created.", "")
            End If
            Process.Start(clsLogToFile.LogFilePath)
        End Sub

    End Class

    Public Class clsError

        ''' <summary>Logs the exception and shows it to the user; returns the text shown.</summary>
        Public Shared Function FormatErrorText(ByVal ex As Exception, ByVal sText As String) As String
            Dim sMessage As String = ex.Message
            ' With sText "Plot failed" and message "Access denied", the box shows those on two
            ' lines. The stack trace goes only to the log.
            If sText <> "" Then sMessage = sText & vbCrLf & sMessage
            clsLogToFile.WriteToErrorLog(clsLogToFile.Title.Error, sMessage, ex.StackTrace)
            MsgBox(sMessage, MsgBoxStyle.Exclamation)
            Return sMessage
        End Function

    End Class

End Namespace
