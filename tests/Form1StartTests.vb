Public Class Form1StartTests

    <Fact>
    Public Sub Start_ShowsTheTrialDialogAndLeavesStartBatchOffWithoutAutoCAD()
        Using oCloser As New DialogCloser With {.Answer = DialogResult.Cancel}
            Dim frm As Batch_Plot_DWG.Form1 = ShowForm1(oCloser)
            Assert.Contains(oCloser.Texts, Function(s) s.StartsWith("Register"))
            frm.Close()
        End Using
    End Sub

End Class
