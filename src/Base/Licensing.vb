Namespace Base.Common_Batch_Plot_DWG

    ''' <summary>
    ''' The trial: 30 days from the first run, kept per user. Activation is done by the vendor's
    ''' service, which this program cannot reach, so no activation is ever found here.
    ''' </summary>
    Public Class Licensing

        Public Const TrialDays As Integer = 30

        Public Shared Function IsActivated() As Boolean
            Return False
        End Function

        ''' <summary>Days left in the trial, never below 0. The first call starts the trial.</summary>
        Public Shared Function preatirziu() As Long
            Dim sFile As String = TrialFilePath()
            If Not IO.File.Exists(sFile) Then IO.File.WriteAllText(sFile, Now.Ticks.ToString & vbCrLf & "0")
            Dim dFirstRun As New Date(CLng(IO.File.ReadAllLines(sFile)(0)))
            Return Math.Max(0, TrialDays - CLng(Math.Floor((Now - dFirstRun).TotalDays)))
        End Function

        Friend Shared Function TrialFilePath() As String
            Return IO.Path.Combine(clsUtil.GetUserDataDirectoryPath(), "trial.dat")
        End Function

    End Class

    ''' <summary>Counts the batches started in trial mode and keeps the days left.</summary>
    Public Class t

        Public Shared lZileramase As Long

        Public Shared Sub InregClickuri()
            lZileramase = Licensing.preatirziu()
            Dim sLines() As String = IO.File.ReadAllLines(Licensing.TrialFilePath())
            IO.File.WriteAllText(Licensing.TrialFilePath(), sLines(0) & vbCrLf & (CLng(sLines(1)) + 1).ToString)
        End Sub

    End Class

    ''' <summary>The registration dialog: the days left, and the way to the vendor's site to buy.</summary>
    Public Class tfr
        Inherits Form

        Public WithEvents btnBuy As New Button With {.Text = "Buy now", .Width = 100}
        Public WithEvents btnContinue As New Button With {.Text = "Continue", .Width = 100, .DialogResult = DialogResult.Cancel}
        Public lblDaysLeft As New Label With {.AutoSize = False, .Dock = DockStyle.Top, .Height = 60, .TextAlign = ContentAlignment.MiddleCenter}

        Public Sub New()
            Text = "Register " & Application.ProductName
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterScreen
            MaximizeBox = False
            MinimizeBox = False
            ClientSize = New Size(320, 110)
            Dim lDays As Long = Licensing.preatirziu()
            If lDays > 0 Then
                lblDaysLeft.Text = "Trial version: " & lDays.ToString & " day(s) left."
            Else
                lblDaysLeft.Text = "The trial period has ended." & vbCrLf & "Please buy a license to continue."
            End If
            btnBuy.Location = New Point(50, 70)
            btnContinue.Location = New Point(170, 70)
            Controls.AddRange(New Control() {lblDaysLeft, btnBuy, btnContinue})
            CancelButton = btnContinue
        End Sub

        Private Sub btnBuy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBuy.Click
            Process.Start("http://www.vendor.example")
        End Sub

    End Class

End Namespace
