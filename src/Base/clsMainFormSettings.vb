Namespace Base

    ''' <summary>
    ''' Keeps the text boxes, check boxes and option buttons of a form per user. Made with the form,
    ''' it puts back what SaveFormSettings kept the last time.
    ''' </summary>
    Public Class clsMainFormSettings

        ''' <summary>
        ''' Restores the form from the XML file that SaveFormSettings writes. With no file, the
        ''' controls keep their designer values.
        ''' </summary>
        Public Sub New(ByVal frm As Form)
            If Not IO.File.Exists(SettingsFilePath(frm)) Then Exit Sub
            Dim ds As New DataSet
            ds.ReadXml(SettingsFilePath(frm))
            ' A file that holds no table restores nothing.
            If ds.Tables.Count = 0 Then Exit Sub
            For Each dr As DataRow In ds.Tables(0).Rows
                ' Find searches nested containers too, and the first match is used. Saved names
                ' that are no longer on the form are skipped.
                Dim found() As Control = frm.Controls.Find(dr("Name").ToString, True)
                If found.Length = 0 Then Continue For
                If TypeOf found(0) Is CheckBox Then
                    ' The Value column is untyped, so a check state comes back as the text "True"
                    ' or "False", and CBool turns it back into a Boolean.
                    CType(found(0), CheckBox).Checked = CBool(dr("Value"))
                ElseIf TypeOf found(0) Is RadioButton Then
                    CType(found(0), RadioButton).Checked = CBool(dr("Value"))
                ElseIf TypeOf found(0) Is TextBox Then
                    found(0).Text = dr("Value").ToString
                End If
            Next
        End Sub

        ''' <summary>
        ''' The file is rewritten whole on each save.
        ''' </summary>
        Public Sub SaveFormSettings(ByVal frm As Form)
            Dim dt As New DataTable("Setting")
            dt.Columns.Add("Name")
            dt.Columns.Add("Value")
            AddControls(frm, dt)
            dt.WriteXml(SettingsFilePath(frm))
        End Sub

        Private Sub AddControls(ByVal parent As Control, ByVal dt As DataTable)
            For Each c As Control In parent.Controls
                If TypeOf c Is CheckBox Then
                    dt.Rows.Add(c.Name, CType(c, CheckBox).Checked)
                ElseIf TypeOf c Is RadioButton Then
                    dt.Rows.Add(c.Name, CType(c, RadioButton).Checked)
                ElseIf TypeOf c Is TextBox AndAlso Not CType(c, TextBox).ReadOnly Then
                    dt.Rows.Add(c.Name, c.Text)
                End If
                ' The recursion reaches controls inside group boxes, panels and tab pages. Rows
                ' follow the order of the control tree.
                AddControls(c, dt)
            Next
        End Sub

        Private Shared Function SettingsFilePath(ByVal frm As Form) As String
            ' The file name comes from frm.Name, so forms with the same Name share one file.
            Return IO.Path.Combine(clsUtil.GetUserDataDirectoryPath(), frm.Name & ".settings.xml")
        End Function

    End Class

    ''' <summary>Shows the program's name and version and closes itself after a few seconds.</summary>
    Public Class frmSplashScreen
        Inherits Form

        Private WithEvents m_oTimer As New Timer With {.Interval = 3000}

        Public Sub New()
            ' GetEntryAssembly returns Nothing when the process has no managed entry point. The
            ' executing assembly's version is shown instead.
            Dim oAssembly As Reflection.Assembly = If(Reflection.Assembly.GetEntryAssembly(), Reflection.Assembly.GetExecutingAssembly())
            Dim lbl As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter, _
                                       .Font = New Font(Font.FontFamily, 14),
                                       .Text = Application.ProductName & vbCrLf & "Version " & oAssembly.GetName.Version.ToString}
            Controls.Add(lbl)
            FormBorderStyle = FormBorderStyle.None
            StartPosition = FormStartPosition.CenterScreen
            Size = New Size(360, 160)
            ShowInTaskbar = False
            TopMost = True
        End Sub

        Private Sub frmSplashScreen_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
            m_oTimer.Start()
        End Sub

        Private Sub m_oTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_oTimer.Tick
            ' Close is refused while another form is modal (the trial dialog): the next tick tries again.
            Close()
            ' IsDisposed shows whether Close took effect. Until it does, the timer keeps ticking
            ' every 3 seconds.
            If IsDisposed Then m_oTimer.Stop()
        End Sub

    End Class

End Namespace
