Imports System.Reflection
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Closes the modal dialogs a test reaches (MsgBox, the trial dialog, pickers) and keeps what
''' they said. Answer decides how a MsgBox is closed; OnDialog, when set, handles other forms.
''' </summary>
Public Class DialogCloser
    Implements IDisposable

    Public ReadOnly Texts As New List(Of String)
    Public Answer As DialogResult = DialogResult.OK
    Public OnDialog As Func(Of Form, Boolean)
    Private ReadOnly m_oMain As Form
    Private WithEvents m_oTimer As New Timer With {.Interval = 50}

    Public Sub New(Optional ByVal oMain As Form = Nothing)
        m_oMain = oMain
        m_oTimer.Start()
    End Sub

    Private Sub m_oTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_oTimer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f Is m_oMain OrElse Not f.Visible OrElse TypeOf f Is Batch_Plot_DWG.Form1 OrElse TypeOf f Is Base.frmSplashScreen Then Continue For
            Dim fld As FieldInfo = f.GetType.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
            If fld IsNot Nothing Then
                Texts.Add(CStr(fld.GetValue(f)))
                f.DialogResult = Answer
            Else
                Texts.Add(f.Text)
                If OnDialog Is Nothing OrElse Not OnDialog(f) Then f.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_oTimer.Stop()
    End Sub

End Class

Public Module TestUtil

    ''' <summary>A new folder for one test's files.</summary>
    Public Function NewFolder() As String
        Dim sPath As String = Path.Combine(Path.GetTempPath(), "bpdwg_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(sPath)
        Return sPath
    End Function

    ''' <summary>Invokes a private member of an object, as the form's own events do.</summary>
    Public Function CallPrivate(ByVal o As Object, ByVal sName As String, ParamArray args() As Object) As Object
        Return o.GetType.GetMethod(sName, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(o, args)
    End Function

    ''' <summary>
    ''' Shows a Form1 with every start-up dialog closed by the closer; the settings an earlier test's
    ''' form kept are dropped unless bKeepSettings.
    ''' </summary>
    Public Function ShowForm1(ByVal oCloser As DialogCloser, Optional ByVal bKeepSettings As Boolean = False) As Batch_Plot_DWG.Form1
        If Not bKeepSettings Then File.Delete(Path.Combine(Base.clsUtil.GetUserDataDirectoryPath(), "Form1.settings.xml"))
        Dim frm As New Batch_Plot_DWG.Form1
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>Starts a stand-in's launcher (a path under the project folder) with these files and
    ''' returns its process once it runs as sProcessName.</summary>
    Public Function StartStandIn(ByVal sLauncher As String, ByVal sProcessName As String, ByVal ParamArray sFiles() As String) As Process
        sLauncher = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", sLauncher)
        Dim oInfo As New ProcessStartInfo("bash", String.Join(" ", {sLauncher}.Concat(sFiles).Select(Function(s) """" & s & """"))) With {
            .UseShellExecute = False, .RedirectStandardOutput = True}
        Dim iPid As Integer
        Using oLauncher As Process = Process.Start(oInfo)
            iPid = CInt(oLauncher.StandardOutput.ReadToEnd.Trim)
        End Using
        Do Until Process.GetProcessesByName(sProcessName).Any(Function(p) p.Id = iPid)
            Threading.Thread.Sleep(20)
        Loop
        Return Process.GetProcessById(iPid)
    End Function

    Public Sub QuitStandIn(ByVal oProcess As Process)
        If oProcess.HasExited Then Exit Sub
        oProcess.Kill()
        oProcess.WaitForExit()
    End Sub

    ''' <summary>The form's batch object.</summary>
    Public Function Batch(ByVal frm As Batch_Plot_DWG.Form1) As Batch_Plot_DWG.clsBatch
        Return CType(frm.GetType.GetProperty("m_cBatch", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(frm), Batch_Plot_DWG.clsBatch)
    End Function

    ''' <summary>The Status of each drawing of the batch's file list.</summary>
    Public Function Statuses(ByVal frm As Batch_Plot_DWG.Form1) As String()
        Return Batch(frm).dtFiles.Rows.Cast(Of DataRow).Select(Function(r) r("Status").ToString).ToArray
    End Function

End Module
