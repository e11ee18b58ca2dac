Imports NPSConfig

''' <summary>
''' The rules that the jobs rest on.
''' </summary>
Public Class RuleTests
    ''' <summary>
    ''' Feature indexes 0 and 26 give an empty command line. Every other index listed gives exactly
    ''' one switch.
    ''' </summary>
    <Theory>
    <InlineData(0, "")>
    <InlineData(1, "/about")>
    <InlineData(16, "/help:contents")>
    <InlineData(26, "")>
    <InlineData(27, "/viewer")>
    <InlineData(31, "/eula")>
    Public Sub CommandLineHasOneSwitchPerFeature(ByVal Feature As Integer, ByVal Switch As String)
        ' The launcher is never shown. Changing the feature alone is expected to rebuild
        ' txtCommandLine.
        Using Launcher As New frmStart
            Launcher.cboFeature.SelectedIndex = Feature
            Assert.Equal(Switch, Launcher.txtCommandLine.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CommandLineOrdersTheModeBoxesBeforeTheFeature()
        Using Launcher As New frmStart
            Launcher.cboFeature.SelectedIndex = 3
            Launcher.chkIgnoreInstall.Checked = True
            Launcher.chkIgnoreRuntime.Checked = True
            Launcher.chkLogged.Checked = True
            Launcher.chkSafe.Checked = True
            Launcher.chkDebug.Checked = True
            ' The mode switches come in the order debug, safe, logged, ignoreruntime, followed by
            ' the feature's switch, whatever order the boxes were checked in.
            Assert.Equal("/debug /safe /logged /ignoreruntime /options", Launcher.txtCommandLine.Text)
        End Using
    End Sub

    ''' <summary>
    ''' Shows a wizard on its first page, runs Steps on it, and returns the Next button's title and
    ''' shield as "title|shield", with the visible page.
    ''' </summary>
    Private Shared Function NextStepAfter(ByVal Steps As Action(Of frmSetupWizard)) As String
        ' An empty StartPage starts the wizard on its first page.
        Using Wizard As New frmSetupWizard With {.StartPage = ""}
            Wizard.Show()
            Steps(Wizard)
            Dim Page As Panel = Wizard.pnlMain.Controls.Cast(Of Panel).First(Function(p) p.Visible)
            ' Four fields are joined by "|": the text, True when FlatStyle is System (shown as the
            ' shield), the Enabled state and the visible page's name.
            Return Wizard.cmdWizardNext.Text & "|" & (Wizard.cmdWizardNext.FlatStyle = FlatStyle.System) & "|" & Wizard.cmdWizardNext.Enabled & "|" & Page.Name
        End Using
    End Function

    <Fact>
    Public Sub UpdateStepChoosesTheNextStepPerChoice()
        ' As root the user is an administrator, so Full is chosen at first and installs elevated.
        Assert.Equal("I&nstall|True|True|pagInstallationType", NextStepAfter(Sub(w) w.Refresh()))
        ' A single-user install needs no elevation, so the button still reads Install but without
        ' the shield.
        Assert.Equal("I&nstall|False|True|pagInstallationType", NextStepAfter(Sub(w) w.optInstallationTypeSingleUser.Checked = True))
        Assert.Equal("&Next >|False|True|pagInstallationType", NextStepAfter(Sub(w) w.optInstallationTypeStandalone.Checked = True))
        ' Standalone ignores the advanced pages and waits for a temp folder choice.
        Assert.Equal("&Next >|False|False|pagStandaloneConfiguration", NextStepAfter(Sub(w)
                                                                                        w.optInstallationTypeStandalone.Checked = True
                                                                                        w.chkInstallationTypeAdvanced.Checked = True
                                                                                        w.cmdWizardNext.PerformClick()
                                                                                    End Sub))
        ' Advanced with the Full type moves to the destination page and keeps Next enabled.
        Assert.Equal("&Next >|False|True|pagDestination", NextStepAfter(Sub(w)
                                                                           w.chkInstallationTypeAdvanced.Checked = True
                                                                           w.cmdWizardNext.PerformClick()
                                                                       End Sub))
        ' Two Nexts reach the options page, where Full again shows Install with the shield.
        Assert.Equal("I&nstall|True|True|pagInstallOptions", NextStepAfter(Sub(w)
                                                                              w.chkInstallationTypeAdvanced.Checked = True
                                                                              w.cmdWizardNext.PerformClick()
                                                                              w.cmdWizardNext.PerformClick()
                                                                          End Sub))
        Assert.Equal("I&nstall|False|True|pagInstallOptions", NextStepAfter(Sub(w)
                                                                               w.optInstallationTypeSingleUser.Checked = True
                                                                               w.chkInstallationTypeAdvanced.Checked = True
                                                                               w.cmdWizardNext.PerformClick()
                                                                               w.cmdWizardNext.PerformClick()
                                                                           End Sub))
    End Sub

    ''' <summary>
    ''' Session is shared so that a test can read back the saved session after Install returns.
    ''' Tests in this assembly run one at a time, since the assembly disables test parallelization.
    ''' </summary>
    Private Shared Session As String

    ''' <summary>
    ''' Installs from a new wizard with a session whose Lines follow [Paths] AppPath, from a new
    ''' working folder, and returns the destination.
    ''' </summary>
    Private Shared Function Install(ByVal Choose As Action(Of frmSetupWizard), ByVal ParamArray Lines() As String) As String
        ' The package is the program's folder: what other tests left there goes first.
        File.Delete(Path.Combine(ProgramFolder, "NPS.log"))
        ' The program's image is removed so that an image found at the destination can only come
        ' from this install.
        File.Delete(Path.Combine(ProgramFolder, "NPS.exe.so"))
        Dim Destination As String = Path.Combine(NewFolder(), "NPS")
        Session = Path.Combine(NewFolder(), "install.ini")
        InstallConfig = New IniFile(Session, True)
        InstallConfig.WriteString("Paths", "AppPath", Destination)
        For Each Line As String In Lines
            ' Each line is split at "=": "Optimize=False" gives the key Optimize and the value
            ' False. Text after a second "=" would be dropped.
            InstallConfig.WriteString("Options", Line.Split("="c)(0), Line.Split("="c)(1))
        Next
        ' A fresh working folder means that no relative path resolves into the program folder
        ' where RunProgram leaves the working folder.
        Environment.CurrentDirectory = NewFolder()
        Using Wizard As New frmSetupWizard With {.StartPage = ""}
            Wizard.Show()
            Choose(Wizard)
            Wizard.cmdWizardNext.PerformClick()
            ' The final Next installs and is expected to close and dispose the wizard.
            Assert.True(Wizard.IsDisposed)
        End Using
        Return Destination
    End Function

    Private Shared Function ShortcutTarget(ByVal Folder As String, ByVal Name As String) As String
        Dim Shortcut As String = Path.Combine(Folder, Name)
        ' A missing shortcut gives "". Otherwise Trim removes the vbCrLf that WshShortcut.Save
        ' writes after the target.
        Return If(File.Exists(Shortcut), File.ReadAllText(Shortcut).Trim(), "")
    End Function

    <Fact>
    Public Sub StartInstallFullUsesTheSessionAndAlwaysOptimizes()
        Dim Desktop As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        ' The desktop shortcut is removed first, so the assertion sees only the one made by this
        ' install.
        File.Delete(Path.Combine(Desktop, "NPS Image Editor.lnk"))
        ' The session asks for no optimization and no Start menu group. The assertions expect a
        ' full install to optimize anyway, skip the main group shortcut and still add the
        ' uninstall shortcut.
        Dim Destination As String = Install(Sub(w) w.optInstallationTypeFull.Checked = True, "Optimize=False", "StartMenuGroup=False")

        Dim Group As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Programs), "NPS Image Editor")
        Assert.True(File.Exists(Path.Combine(Destination, "NPSConfig.exe")))
        Assert.True(File.Exists(Path.Combine(Destination, "NPS.exe.so")))
        Assert.Equal("TargetPath=" & Path.Combine(Destination, "NPS.exe"), ShortcutTarget(Desktop, "NPS Image Editor.lnk"))
        Assert.Equal("", ShortcutTarget(Group, "NPS Image Editor.lnk"))
        Assert.Equal("TargetPath=" & Path.Combine(Destination, "NPSConfig.exe"), ShortcutTarget(Group, "Uninstall NPS Image Editor.lnk"))
        Assert.Equal({""}, WaitForLog(Destination))
        File.Delete(Path.Combine(Desktop, "NPS Image Editor.lnk"))
    End Sub

    <Fact>
    Public Sub StartInstallAdvancedDoesAsChosenAndSavesTheChoices()
        Dim Destination As String = Install(Sub(w)
                                                w.optInstallationTypeSingleUser.Checked = True
                                                w.chkInstallationTypeAdvanced.Checked = True
                                                w.cmdWizardNext.PerformClick()
                                                ' The destination gains a "2", so the caller appends
                                                ' "2" to the returned path.
                                                w.txtDestination.Text &= "2"
                                                w.cmdWizardNext.PerformClick()
                                                w.chkInstallOptionsShortcutDesktop.Checked = False
                                                w.chkInstallOptionsShortcutUninstall.Checked = False
                                                w.chkInstallOptionsOptimize.Checked = False
                                                w.chkInstallOptionsRun.Checked = False
                                            End Sub) & "2"

        Dim Group As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Programs), "NPS Image Editor")
        Assert.True(File.Exists(Path.Combine(Destination, "NPS.exe")))
        Assert.False(File.Exists(Path.Combine(Destination, "NPS.exe.so")))
        Assert.Equal({"NPS Image Editor.lnk"}, Directory.GetFiles(Group).Select(AddressOf Path.GetFileName))
        ' Run is unchecked, so no log should appear. The pause gives a wrongly started NPS.exe
        ' time to write one.
        Threading.Thread.Sleep(500)
        Assert.False(File.Exists(Path.Combine(Destination, "NPS.log")))
        Dim Saved As New IniFile(Session)
        Assert.Equal(Destination, Saved.GetString("Paths", "AppPath", ""))
        ' The session saves every choice, including StartMenuGroup, which was left checked.
        Assert.Equal({"False", "True", "False", "False", "False"}, {"DesktopShortcut", "StartMenuGroup", "UninstallShortcut", "Optimize", "Run"}.Select(Function(Key) Saved.GetString("Options", Key, "")))
    End Sub

    <Fact>
    Public Sub OptimizeReturnsTheToolsExitCode()
        Dim Program As String = Path.Combine(NewFolder(), "NPS.exe")
        File.Copy(Path.Combine(ProgramFolder, "NPS.exe"), Program)

        ' Optimize returns the tool's exit code. Passing True removes the ".so" image, and a
        ' missing program gives a nonzero code.
        Assert.Equal(0, Optimize(Program))
        Assert.True(File.Exists(Program & ".so"))
        Assert.Equal(0, Optimize(Program, True))
        Assert.False(File.Exists(Program & ".so"))
        Assert.NotEqual(0, Optimize(Program & ".missing"))
    End Sub

    <Fact>
    Public Sub OptimizeExtensionsReportsEachExtension()
        Dim Extensions As String = NewExtensions()
        ' A file that is not a program makes its extension fail while the others still succeed.
        File.WriteAllText(Path.Combine(Extensions, "Broken.exe"), "no program")

        Dim Optimized As String = OptimizeExtensions()
        Dim Cleared As String = OptimizeExtensions(True)

        Directory.Delete(Extensions, True)
        ' The lines are sorted because the order of extensions is not fixed. Every report line
        ' ends with vbCrLf.
        Assert.Equal({"Optimization of Blur.exe succeeded", "Optimization of Broken.exe failed"}, Optimized.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries).OrderBy(Function(l) l))
        Assert.EndsWith(vbCrLf, Optimized)
        Assert.Contains("Un-optimization of Blur.exe succeeded" & vbCrLf, Cleared)
    End Sub

    <Fact>
    Public Sub IniFileHoldsWritesUntilSave()
        Dim Name As String = Path.Combine(NewFolder(), "paths.ini")
        File.WriteAllLines(Name, {"[Paths]", "Temp=old"})
        Dim Ini As New IniFile(Name, True)

        Ini.WriteString("Paths", "Temp", "%temp%\NPS_Standalone")
        Ini.WriteString("General", "Config", "")

        Assert.Equal("%temp%\NPS_Standalone", Ini.GetString("Paths", "Temp", ""))
        ' The file still holds the old value until Save, while GetString already returns the
        ' pending write.
        Assert.Equal({"[Paths]", "Temp=old"}, File.ReadAllLines(Name))
        Ini.Save(NPSConfigFileFormat.Legacy, 0)
        Assert.Equal({"[Paths]", "Temp=%temp%\NPS_Standalone", "[General]", "Config="}, File.ReadAllLines(Name))
    End Sub
End Class
