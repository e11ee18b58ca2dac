''' <summary>
''' Lets the user pick an .exe or .bin file from this program's own folder, build a switch string
''' for it from check boxes and a feature list, and start it. It also runs maintenance operations
''' from a second list, which need administrator rights. On load the executable list is filled. Any
''' check box or feature change rebuilds txtCommandLine through UpdateCommandLine, and cmdLaunch
''' passes the chosen file name and that text to Process.Start. cmdRunOffline either restarts this
''' program elevated or, when already elevated, runs the chosen operation behind the splash form and
''' can then launch and end.
''' </summary>
Public Class frmStart

    Private Sub cmdLaunch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLaunch.Click
        Try
            ' The arguments are taken from the text box as it stands, so edits the user typed
            ' after the last rebuild are used.
            Process.Start(cboExecutable.Text, txtCommandLine.Text)
        Catch ex As Exception
            MsgBox("An error occurred while attempting to launch NPS. Please try again.", MsgBoxStyle.Exclamation, "NPS Installer")
        End Try
        ' The form closes whether the start succeeded or failed.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the whole string each time, discarding manual edits to txtCommandLine. General
    ''' flags come first, then at most one feature switch. For example, Debug and Safe checked with
    ''' feature index 3 gives "/debug /safe /options".
    ''' </summary>
    Private Sub UpdateCommandLine()
        Dim Args As New ArrayList
        If chkDebug.Checked Then Args.Add("/debug")
        If chkSafe.Checked Then Args.Add("/safe")
        If chkLogged.Checked Then Args.Add("/logged")
        If chkIgnoreRuntime.Checked Then
            Args.Add("/ignoreruntime")
        End If
        ' Index 0 or any index without a case adds no feature switch.
        Select Case cboFeature.SelectedIndex
            Case 1
                Args.Add("/about")
            Case 2
                Args.Add("/browser")
            Case 3
                Args.Add("/options")
            Case 4
                Args.Add("/config")
            Case 5
                Args.Add("/components")
            Case 6
                Args.Add("/color")
            Case 7
                Args.Add("/docrecovery")
            Case 8
                Args.Add("/simplebrusheditor")
            Case 9
                Args.Add("/brusheditor")
            Case 10
                Args.Add("/sysinfo")
            Case 11
                Args.Add("/splashtest")
            Case 12
                Args.Add("/feedback")
            Case 13
                Args.Add("/test")
            Case 14
                Args.Add("/alternate")
            Case 15
                Args.Add("/help")
            Case 16
                Args.Add("/help:contents")
            Case 17
                Args.Add("/help:index")
            Case 18
                Args.Add("/help:search")
            Case 19
                Args.Add("/npsonline")
            Case 20
                Args.Add("/patchinfo")
            Case 21
                Args.Add("/control")
            Case 22
                Args.Add("/ctltest")
            Case 23
                Args.Add("/email")
            Case 24
                Args.Add("/vistatest")
            Case 25
                Args.Add("/tips")
            Case 27
                Args.Add("/viewer")
            Case 28
                Args.Add("/reveal")
            Case 29
                Args.Add("/message")
            Case 30
                Args.Add("/reset")
            Case 31
                Args.Add("/eula")
        End Select
        ' With nothing selected the array is empty and Join yields an empty string.
        txtCommandLine.Text = Join(Args.ToArray, " ")
    End Sub

    Private Sub cboFeature_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFeature.SelectedIndexChanged
        UpdateCommandLine()
    End Sub

    Private Sub frmStart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UAC.SetUACShieldIcon(cmdRunOffline)
        Dim thePath As New IO.DirectoryInfo(My.Application.Info.DirectoryPath)
        For Each fi As IO.FileInfo In thePath.GetFiles
            ' The extension test ignores case, so "Tool.EXE" is listed, while this program's own
            ' executable is left out.
            If ((fi.Extension.ToLower = ".exe" Or fi.Extension.ToLower() = ".bin") And fi.Name.ToLower <> My.Application.Info.AssemblyName.ToLower & ".exe") Then
                cboExecutable.Items.Add(fi.Name)
            End If
        Next
        Try
            ' This throws when no file matched; the exception is swallowed and the list is left
            ' with no selection.
            cboExecutable.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub

    Private Sub chk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSafe.CheckedChanged, chkIgnoreRuntime.CheckedChanged, chkDebug.CheckedChanged, chkLogged.CheckedChanged, chkIgnoreInstall.CheckedChanged
        UpdateCommandLine()
    End Sub


    Private Sub cmdRunOffline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRunOffline.Click
        ' When not elevated, the program restarts itself with the "runas" verb. No arguments are
        ' passed, so the new instance starts from its form defaults. This instance then exits.
        If UAC.IsRunAsAdmin() = False Then
            Dim Info As New System.Diagnostics.ProcessStartInfo
            Info.UseShellExecute = True
            Info.WorkingDirectory = Environment.CurrentDirectory
            Info.FileName = Application.ExecutablePath
            Info.Verb = "runas"
            Try
                System.Diagnostics.Process.Start(Info)
            Catch
                Exit Sub ' User refused to allow privileges elevation.
            End Try
            Application.Exit()
        Else
            Me.Visible = False
            frmSplash.Show()
            frmSplash.UpdateProgressLarge("Initializing...")
            frmSplash.UpdateProgressSmall("")
            Wait(500)
            Dim success As Boolean = False
            Dim result As String = ""
            ' success reflects only the main executable. In cases 2 and 3, OptimizeExtensions
            ' reports its own outcome as text appended to result. A return of 0 from Optimize
            ' counts as success.
            Select Case cboOffline.SelectedIndex
                Case 1
                    success = (Optimize(IO.Path.Combine(My.Application.Info.DirectoryPath, cboExecutable.Text)) = 0)
                    result = "Optimization of " & cboExecutable.Text & IIf(success, " succeeded", " failed") & vbCrLf
                Case 2
                    success = (Optimize(IO.Path.Combine(My.Application.Info.DirectoryPath, cboExecutable.Text)) = 0)
                    result = "Optimization of " & cboExecutable.Text & IIf(success, " succeeded", " failed") & vbCrLf
                    result = result & OptimizeExtensions()
                Case 3
                    ' The extra True argument selects the reverse operation, reported as
                    ' un-optimization.
                    success = (Optimize(IO.Path.Combine(My.Application.Info.DirectoryPath, cboExecutable.Text), True) = 0)
                    result = "Un-optimization of " & cboExecutable.Text & IIf(success, " succeeded", " failed") & vbCrLf
                    result = result & OptimizeExtensions(True)
                Case 4
                    frmSetupWizard.StartPage = "pagStandaloneConfiguration"
                    frmSetupWizard.ShowDialog()
            End Select
            ' cmdLaunch_Click starts the program and closes this form, and End then stops this
            ' process at once. As a result, the splash is never closed and no completion message
            ' is shown on this path.
            If chkOfflineStart.Checked Then
                frmSplash.UpdateProgressLarge("Starting application...")
                frmSplash.UpdateProgressSmall(cboExecutable.Text)
                cmdLaunch_Click(Nothing, Nothing)
                End
            End If
            frmSplash.Close()
            MsgBox("Operation complete!" & vbCrLf & vbCrLf & result, MsgBoxStyle.Information)
            Me.Visible = True
        End If
    End Sub

    Private Sub cboOffline_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOffline.SelectedIndexChanged
        ' The first entry performs no operation, so the run button stays disabled until another
        ' entry is chosen.
        cmdRunOffline.Enabled = (cboOffline.SelectedIndex > 0)
    End Sub

    Private Sub GroupBox3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox3.Enter

    End Sub
End Class
