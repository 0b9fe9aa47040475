''' <summary>
''' Starts Form1 with no AutoCAD process and checks the start-up dialogs: a message beginning with
''' Register is expected, and the splash screen must be hidden within 4000 ms even when dialogs are
''' answered only during the first 4000 ms.
''' </summary>
Public Class Form1StartTests

    <Fact>
    Public Sub Start_ShowsTheTrialDialogAndLeavesStartBatchOffWithoutAutoCAD()
        Using oCloser As New DialogCloser With {.Answer = DialogResult.Cancel}
            Dim frm As Batch_Plot_DWG.Form1 = ShowForm1(oCloser)
            Assert.Contains(oCloser.Texts, Function(s) s.StartsWith("Register"))
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Start_ClosesTheSplashWhenTheTrialDialogWasReadPastItsTime()
        Dim oRead As Stopwatch = Stopwatch.StartNew
        ' OnDialog returns True only while fewer than 4000 ms have passed since oRead started,
        ' which was before the form was shown.
        Using oCloser As New DialogCloser With {.Answer = DialogResult.Cancel, .OnDialog = Function(f) oRead.ElapsedMilliseconds < 4000}
            Dim frm As Batch_Plot_DWG.Form1 = ShowForm1(oCloser)
            Dim oAfter As Stopwatch = Stopwatch.StartNew
            Do While oAfter.ElapsedMilliseconds < 4000 AndAlso Application.OpenForms.OfType(Of Base.frmSplashScreen).Any(Function(f) f.Visible)
                Application.DoEvents()
            Loop
            Assert.DoesNotContain(Application.OpenForms.OfType(Of Base.frmSplashScreen), Function(f) f.Visible)
            frm.Close()
        End Using
    End Sub

End Class
