Public Class frmSetupWizard
    ' START AND NEXT STEP
    Public StartPage As String

    ' NAVIGATION
    Private StepHistory As New Stack(Of String)
    Private CurrentStep As String = ""
    Private NextStep As String = ""
    Private NextStepRequiresElevation As Boolean = False

    ' INSTALLER STATUS
    Private CleanExit As Boolean = False
    Private PreventClose As Boolean = False

    ' FORM EXIT HANDLER
    Private Sub frmSetupWizard_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Do not ask to exit when exiting due to clean exit or elevation
        If CleanExit Then Exit Sub

        ' Do not exit if PreventClose is set
        If PreventClose Then
            e.Cancel = True
            Exit Sub
        End If

        ' Ask the user to confirm the exit
        Dim Result As DialogResult = MessageBox.Show("NPS Image Editor Setup is not yet complete. Are you sure you want to exit?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

        ' The default button is No, and any answer other than Yes keeps the wizard open.
        If Result <> Windows.Forms.DialogResult.Yes Then
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    ' FORM INITIALIZER
    Private Sub frmSetupWizard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set the icon
        Me.Icon = My.Resources.NPSIcon

        ' Load the initial step
        If StartPage.Length > 0 Then
            ' StartPage must be assigned before Load, even if only to an empty string; Nothing
            ' would throw on Length.
            LoadStep(StartPage)
        Else
            LoadStep("pagInstallationType")
        End If
    End Sub

    ' LOAD STEP
    Private Sub LoadStep(ByVal pageName As String, Optional ByVal NoHistory As Boolean = False, Optional ByVal Elevated As Boolean = False)
        ' Elevate if necessary
        Dim isAdmin As Boolean = UAC.IsRunAsAdmin()

        If Elevated = True AndAlso isAdmin = False Then
            ' CleanExit is set before relaunching so that any close which follows skips the exit
            ' confirmation. The requested step name travels in the argument, e.g.
            ' "/install:actionInstall".
            CleanExit = True
            UAC.ElevateMe("/install:" & pageName)
            Exit Sub
        End If

        ' Handle actions
        If pageName Like "pag*" = False Then
            ' Any name not starting with "pag" is treated as an action rather than a page.
            RunAction(pageName)
            Exit Sub
        End If

        ' Select panel
        Dim bOK As Boolean = False

        ' Every child of pnlMain must be a Panel; the typed For Each casts each control and throws
        ' InvalidCastException on anything else.
        For Each ctlTemp As Panel In pnlMain.Controls
            If ctlTemp.Name = pageName Then
                ' This is the panel!
                ctlTemp.Left = 0
                ctlTemp.Top = 0
                ctlTemp.BringToFront()
                ctlTemp.Visible = True
                bOK = True
            Else
                ' An invalid panel
                ctlTemp.Visible = False
            End If
        Next

        If bOK = False Then
            ' After an unknown name, every panel is hidden, but the name still becomes
            ' CurrentStep.
            MsgBox("Invalid page specified: " & pageName)
        End If

        ' Reset next step
        NextStep = ""

        ' Continue
        Select Case pageName
            Case "pagInstallationType2"
                ' Installation Type
                txtTitle.Text = "Select Installation Type"
            Case "pagInstallationType"
                ' Installation settings
                txtTitle.Text = "Select Installation Type"

                ' Enable or disable installation types based on access
                If UAC.IsUserInAdminGroup() Then
                    ' Checking a radio button here raises CheckedChanged, which runs UpdateStep
                    ' while CurrentStep still holds the previous page; the UpdateStep call at the
                    ' end recomputes NextStep for this page. A type picked before Back stays.
                    If Not (optInstallationTypeSingleUser.Checked Or optInstallationTypeStandalone.Checked) Then optInstallationTypeFull.Checked = True
                Else
                    optInstallationTypeFull.Enabled = False
                    lblInstallationTypeFull.Enabled = False
                    lblInstallationTypeFullError.Visible = True
                    If Not optInstallationTypeStandalone.Checked Then optInstallationTypeSingleUser.Checked = True
                End If
            Case "pagDestination"
                ' Destination
                txtTitle.Text = "Destination Directory"

                If optInstallationTypeFull.Checked Then
                    ' Full install
                    txtDestination.Text = InstallConfig.GetString("Paths", "AppPath", "C:\Program Files\Zentavia\NPS30")
                ElseIf optInstallationTypeSingleUser.Checked Then
                    ' Single user installation
                    txtDestination.Text = InstallConfig.GetString("Paths", "AppPath", System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Zentavia\NPS30"))
                ElseIf optInstallationTypeStandalone.Checked Then
                    ' Standalone installation
                    txtDestination.Text = ""
                End If
            Case "pagInstallOptions"
                ' Install options
                txtTitle.Text = "Additional Options"

                ' Load settings from session
                chkInstallOptionsShortcutDesktop.Checked = InstallConfig.GetBoolean("Options", "DesktopShortcut", True)
                chkInstallOptionsShortcutStartMenu.Checked = InstallConfig.GetBoolean("Options", "StartMenuGroup", True)
                chkInstallOptionsShortcutUninstall.Checked = InstallConfig.GetBoolean("Options", "UninstallShortcut", True)

                If optInstallationTypeFull.Checked Then
                    ' Optimize cannot be changed for full installations
                    chkInstallOptionsOptimize.Checked = False
                    chkInstallOptionsOptimize.Enabled = False
                    lblInstallOptionsOptimize.Visible = True
                Else
                    chkInstallOptionsOptimize.Checked = InstallConfig.GetBoolean("Options", "Optimize", True)
                End If

                chkInstallOptionsRun.Checked = InstallConfig.GetBoolean("Options", "Run", True)
            Case "pagStandaloneConfiguration"
                ' Standalone config
                txtTitle.Text = "Standalone Configuration"
            Case "pagProgress"
                ' Installation (progress)
                txtTitle.Text = "Installing"
            Case "pagInstallationComplete"
                ' Installation complete
                txtTitle.Text = "Finished"
        End Select

        ' Save in history
        If NoHistory = False AndAlso CurrentStep <> "" Then StepHistory.Push(CurrentStep)
        CurrentStep = pageName

        ' Update the step
        UpdateStep()
        UpdateNavigation()
    End Sub

    ' RUN ACTION
    Private Sub RunAction(ByVal Action As String)
        Select Case Action
            Case "actionInstall"
                ' The form is hidden while StartInstall runs. CleanExit is set before Close so the
                ' confirmation prompt is skipped.
                Me.Visible = False
                StartInstall()
                CleanExit = True
                Me.Close()
            Case "actionFinish"
                PreventClose = False
                CleanExit = True
                Me.Close()
                ' "NPS.exe" is a relative name, so it resolves against the current working
                ' directory.
                If StartPage = "pagStandaloneConfiguration" Then Process.Start("NPS.exe")
            Case Else
                MsgBox("Invalid action: " & Action)
        End Select
    End Sub

    ' INSTALLATION
    Private Sub StartInstall()
        ' Only a Full installation relaunches elevated straight into this action
        If StartPage = "actionInstall" Then optInstallationTypeFull.Checked = True

        ' Without the advanced pages, the destination and the options come from the session
        If CurrentStep <> "pagInstallOptions" Then
            If txtDestination.Text = "" Then LoadStep("pagDestination", True)
            LoadStep("pagInstallOptions", True)
        End If

        ' Copy the package: the installer's own folder with its subfolders
        Dim Source As String = My.Application.Info.DirectoryPath
        Dim Destination As String = txtDestination.Text
        frmSplash.Show()
        frmSplash.UpdateProgressLarge("Installing NPS Image Editor...")
        For Each SourceFile As String In IO.Directory.GetFiles(Source, "*", IO.SearchOption.AllDirectories)
            Dim TargetFile As String = IO.Path.Combine(Destination, SourceFile.Substring(Source.Length).TrimStart(IO.Path.DirectorySeparatorChar))
            frmSplash.UpdateProgressSmall(TargetFile)
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(TargetFile))
            IO.File.Copy(SourceFile, TargetFile, True)
        Next

        ' Shortcuts
        Dim Program As String = IO.Path.Combine(Destination, "NPS.exe")
        Dim ProgramGroup As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Programs), "NPS Image Editor")
        Dim Shell As Object = CreateObject("WScript.Shell")
        frmSplash.UpdateProgressLarge("Creating shortcuts...")
        If chkInstallOptionsShortcutDesktop.Checked Then CreateShortcut(Shell, IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), "NPS Image Editor.lnk"), Program)
        If chkInstallOptionsShortcutStartMenu.Checked Then CreateShortcut(Shell, IO.Path.Combine(ProgramGroup, "NPS Image Editor.lnk"), Program)
        If chkInstallOptionsShortcutUninstall.Checked Then CreateShortcut(Shell, IO.Path.Combine(ProgramGroup, "Uninstall NPS Image Editor.lnk"), IO.Path.Combine(Destination, My.Application.Info.AssemblyName & ".exe"))

        ' A full installation is always optimized
        If optInstallationTypeFull.Checked Or chkInstallOptionsOptimize.Checked Then
            frmSplash.UpdateProgressLarge("Optimizing NPS Image Editor...")
            Optimize(Program)
        End If

        ' Save the choices in the session
        InstallConfig.WriteString("Paths", "AppPath", Destination)
        InstallConfig.WriteString("Options", "DesktopShortcut", chkInstallOptionsShortcutDesktop.Checked.ToString())
        InstallConfig.WriteString("Options", "StartMenuGroup", chkInstallOptionsShortcutStartMenu.Checked.ToString())
        InstallConfig.WriteString("Options", "UninstallShortcut", chkInstallOptionsShortcutUninstall.Checked.ToString())
        InstallConfig.WriteString("Options", "Optimize", chkInstallOptionsOptimize.Checked.ToString())
        InstallConfig.WriteString("Options", "Run", chkInstallOptionsRun.Checked.ToString())
        InstallConfig.Save(NPSConfigFileFormat.Legacy, 0)

        frmSplash.Close()
        If chkInstallOptionsRun.Checked Then Process.Start(Program)
    End Sub

    Private Sub CreateShortcut(ByVal Shell As Object, ByVal PathLink As String, ByVal TargetPath As String)
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(PathLink))
        Dim Shortcut As Object = Shell.CreateShortcut(PathLink)
        Shortcut.TargetPath = TargetPath
        Shortcut.Save()
    End Sub

    ' UPDATE NAVIGATION
    Private Sub UpdateNavigation()
        ' Enable back if any history is present (meaning we went here from a previous page)
        cmdWizardBack.Enabled = StepHistory.Count > 0

        ' Enable next if NextStep is nonblank
        cmdWizardNext.Enabled = NextStep.Length > 0
    End Sub

    ' UPDATE STEP
    Private Sub UpdateStep()
        ' Reset the next step
        NextStep = ""
        NextStepRequiresElevation = False

        ' Update the step
        Select Case CurrentStep
            Case "pagInstallationType"
                ' The advanced path leads to the destination page without the elevation flag.
                ' Elevation is requested on the step that installs.
                If chkInstallationTypeAdvanced.Checked And Not optInstallationTypeStandalone.Checked Then
                    ' Show advanced pages - go to destination
                    NextStep = "pagDestination"
                ElseIf optInstallationTypeFull.Checked Then
                    ' Full install - skip destination and go to installation (requires elevation)
                    NextStep = "actionInstall"
                    NextStepRequiresElevation = True
                ElseIf optInstallationTypeSingleUser.Checked Then
                    ' Non-advanced single-user install - skip destination and go directly to installation
                    NextStep = "actionInstall"
                ElseIf optInstallationTypeStandalone.Checked Then
                    ' Standalone - go to standalone config
                    NextStep = "pagStandaloneConfiguration"
                End If
            Case "pagDestination"
                ' Advanced pages - go to the additional options
                NextStep = "pagInstallOptions"
            Case "pagInstallOptions"
                ' Go to installation (a full installation requires elevation)
                NextStep = "actionInstall"
                NextStepRequiresElevation = optInstallationTypeFull.Checked
            Case "pagStandaloneConfiguration"
                ' Neither temp option starts checked, so Next stays disabled until one is picked.
                If optStandaloneConfigurationTempApp.Checked Or optStandaloneConfigurationTempSystem.Checked Then
                    ' A temp location is selected - go to progress
                    NextStep = "pagProgress"
                Else
                    NextStep = ""
                End If
            Case "pagProgress"
                ' Make sure the user cannot leave here, especially due to the untested-ness of the code
                PreventClose = True

                ' Disable navigation
                cmdWizardExit.Enabled = False
                cmdWizardBack.Enabled = False
                cmdWizardNext.Enabled = False

                ' This branches on how the wizard was started, not on the option picked on the
                ' installation type page.
                If StartPage = "pagStandaloneConfiguration" Then
                    ' Standalone configuration: modify config files
                    prgProgress.Value = 50

                    ' Progress is a process of configuring
                    lblProgressLarge.Text = "Performing installation tasks..."
                    lblProgressSmall.Text = "paths.ini"

                    ' Determine the temp directory
                    Dim TempDir = "%apppath%\Temp"

                    If optStandaloneConfigurationTempApp.Checked Then
                        TempDir = "%apppath%\Temp"
                    ElseIf optStandaloneConfigurationTempSystem.Checked Then
                        TempDir = "%temp%\NPS_Standalone"
                    End If

                    ' Edit the paths.ini file
                    Dim PathsConfig As New IniFile("paths.ini", True)
                    PathsConfig.WriteString("Paths", "Temp", TempDir)
                    PathsConfig.WriteString("General", "Config", "")
                    PathsConfig.Save(NPSConfigFileFormat.Legacy, 0)
                ElseIf optInstallationTypeStandalone.Checked Then
                    ' Not a standalone configuration (penultimate page): simulated progress
                    For i = 0 To 100
                        prgProgress.Value = i
                        lblProgressLarge.Text = "Testing..."
                        lblProgressSmall.Text = "Iteration " & i & " of 100"
                        Application.DoEvents()
                        Threading.Thread.Sleep(10)
                    Next
                End If

                ' Clear the step history
                StepHistory.Clear()

                ' Reenable the close
                cmdWizardExit.Enabled = True
                PreventClose = False

                ' Step to the next step
                NextStep = "pagInstallationComplete"
                ' NoHistory keeps the progress page off the stack, and with the history just
                ' cleared, Back stays disabled on the completion page. The nested LoadStep has
                ' already set the button text and navigation, so Exit Sub skips doing it again
                ' here.
                LoadStep(NextStep, True)
                Exit Sub
            Case "pagInstallationComplete"
                ' Go to finish if there is nothing more to do
                NextStep = "actionFinish"
        End Select

        ' Set the next title
        Select Case NextStep
            Case "actionInstall"
                SetNextTitle(NextAction.Install, NextStepRequiresElevation)
            Case "actionFinish"
                SetNextTitle(NextAction.Finish, NextStepRequiresElevation)
            Case Else
                SetNextTitle(NextAction.Next, NextStepRequiresElevation)
        End Select

        ' Update the navigation buttons
        UpdateNavigation()
    End Sub

    ' SET NEXT TITLE
    Private Sub SetNextTitle(ByVal Action As NextAction, Optional ByVal Elevate As Boolean = False)
        Select Case Action
            Case NextAction.Next
                cmdWizardNext.Text = "&Next >"
            Case NextAction.Install
                cmdWizardNext.Text = "I&nstall"
            Case NextAction.Finish
                cmdWizardNext.Text = "Fi&nish"
        End Select

        If Elevate Then
            ' The shield marks the Next button when the following step will relaunch elevated.
            UAC.SetUACShieldIcon(cmdWizardNext)
        Else
            cmdWizardNext.FlatStyle = FlatStyle.Standard
        End If
    End Sub

    ' EXIT BUTTON HANDLER
    Private Sub cmdWizardExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWizardExit.Click
        Me.Close()
    End Sub

    ' BACK BUTTON HANDLER
    Private Sub cmdWizardBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWizardBack.Click
        ' Back is only enabled while the stack is non-empty; Pop on an empty stack would throw
        ' InvalidOperationException. NoHistory stops the page being left from being pushed again.
        LoadStep(StepHistory.Pop(), True)
    End Sub

    ' NEXT BUTTON HANDLER
    Private Sub cmdWizardNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWizardNext.Click
        ' If the step needs elevation and the process is not elevated, LoadStep relaunches instead
        ' of showing the step.
        LoadStep(NextStep, False, NextStepRequiresElevation)
    End Sub

    ' INSTALLATION TYPE PAGE HANDLERS
    Private Sub optInstallationTypeFull_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optInstallationTypeFull.CheckedChanged
        ' CheckedChanged fires for both the button being cleared and the one being set, so
        ' UpdateStep runs twice per switch. It only recomputes state, so the repeat is harmless.
        UpdateStep()
    End Sub

    Private Sub optInstallationTypeSingleUser_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optInstallationTypeSingleUser.CheckedChanged
        UpdateStep()
    End Sub

    Private Sub optInstallationTypeStandalone_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optInstallationTypeStandalone.CheckedChanged
        UpdateStep()
    End Sub

    Private Sub chkInstallationTypeAdvanced_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkInstallationTypeAdvanced.CheckedChanged
        UpdateStep()
    End Sub

    ' STANDALONE CONFIG PAGE HANDLERS
    Private Sub optStandaloneConfigurationTempSystem_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optStandaloneConfigurationTempSystem.CheckedChanged
        UpdateStep()
    End Sub

    Private Sub optStandaloneConfigurationTempApp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optStandaloneConfigurationTempApp.CheckedChanged
        UpdateStep()
    End Sub

    ' DESTINATION PAGE HANDLERS
    Private Sub cmdDestinationBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDestinationBrowse.Click
        Dim dlgFolder As New FolderBrowserDialog

        With dlgFolder
            ' An empty path, as for a standalone install, opens the dialog at its default
            ' location. Cancel leaves the text unchanged.
            .SelectedPath = txtDestination.Text
            .ShowNewFolderButton = True
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then txtDestination.Text = .SelectedPath
        End With
    End Sub


End Class
