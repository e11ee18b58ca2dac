Imports NPSConfig

''' <summary>
''' One test a job, each through the program's start.
''' </summary>
Public Class JobTests
    <Fact>
    Public Sub LauncherRunsTheChosenProgramWithTheBuiltCommandLine()
        ' NPS.exe appends one line to NPS.log for every start, so a log left by an earlier test
        ' would add lines and break the single-line check at the end.
        Dim Log As String = Path.Combine(ProgramFolder, "NPS.log")
        File.Delete(Log)
        Dim Listed As New List(Of String)

        ' RunProgram passes each visible form to this function. Anything that is not the launcher
        ' gets False, so a message box is answered Yes and any other form is offered again on a
        ' later tick.
        RunProgram(Function(Window)
                       Dim Launcher As frmStart = TryCast(Window, frmStart)
                       If Launcher Is Nothing Then Return False
                       ' The list is copied before a choice is made. This lets the test check that
                       ' the launcher offers NPS.exe but not the configuration program itself.
                       Listed.AddRange(Launcher.cboExecutable.Items.Cast(Of String))
                       Launcher.cboExecutable.SelectedItem = "NPS.exe"
                       Launcher.chkSafe.Checked = True
                       ' With Safe checked, feature index 2 should give the command line "/safe
                       ' /browser". The mode switch comes first, as
                       ' CommandLineOrdersTheModeBoxesBeforeTheFeature requires.
                       Launcher.cboFeature.SelectedIndex = 2
                       ' The click is made inside the tick, and True marks the launcher as
                       ' answered. RunProgram then never hands it over again, so the launch
                       ' happens only once.
                       Launcher.cmdLaunch.PerformClick()
                       Return True
                   End Function)

        Assert.Contains("NPS.exe", Listed)
        Assert.DoesNotContain("NPSConfig.exe", Listed)
        ' WaitForLog polls for up to 20 seconds until the log ends with a newline. Exactly one
        ' line is expected, so the launch must start NPS.exe only once.
        Assert.Equal({"/safe /browser"}, WaitForLog(ProgramFolder))
    End Sub

    <Fact>
    Public Sub OfflineTasksOptimizeAndClearTheProgramAndItsExtensions()
        ' Blur.exe, a copy of NPS.exe, gives the offline tasks one extension to process beside the
        ' program.
        Dim Extensions As String = NewExtensions()
        ' Each program's image is its path plus ".so". Made records whether both exist each time
        ' the launcher appears.
        Dim Images As String() = {Path.Combine(ProgramFolder, "NPS.exe.so"), Path.Combine(Extensions, "Blur.exe.so")}
        Dim Made As New List(Of Boolean)
        ' Task counts the launcher's appearances from 2. Tasks 2 and 3 run, and on the third
        ' appearance Task is 4 and the launcher is closed, which ends the run.
        Dim Task As Integer = 2

        Dim Messages As List(Of String) = RunProgram(Function(Window)
                                                         Dim Launcher As frmStart = TryCast(Window, frmStart)
                                                         If Launcher Is Nothing Then Return False
                                                         If Task = 4 Then
                                                             Launcher.Close()
                                                             Return True
                                                         End If
                                                         Made.AddRange(Images.Select(AddressOf File.Exists))
                                                         Launcher.cboExecutable.SelectedItem = "NPS.exe"
                                                         Launcher.cboOffline.SelectedIndex = Task
                                                         ' The click is deferred so that it runs after this
                                                         ' tick returns. The windows it opens, such as the
                                                         ' result message, can then be answered by later
                                                         ' ticks.
                                                         ClickLater(Launcher.cmdRunOffline)
                                                         Task += 1
                                                         ' The launcher shows again after each task.
                                                         Return False
                                                     End Function)

        ' The Extensions folder is removed before any assertion, so a failure cannot leave
        ' Blur.exe behind for OptimizeExtensionsReportsEachExtension.
        Directory.Delete(Extensions, True)
        ' The first appearance records {False, False} before task 2. The second records {True,
        ' True}, showing that task 2 made both images before task 3 ran.
        Assert.Equal({False, False, True, True}, Made)
        ' Task 3 is expected to have removed the program's image again.
        Assert.False(File.Exists(Images(0)))
        ' RunProgram answered one message box Yes for each of the two tasks.
        Assert.Equal(2, Messages.Count)
    End Sub
    <Fact>
    Public Sub PortableConfigurationWritesPathsIniAndStartsTheProgram()
        Dim Paths As String = Path.Combine(ProgramFolder, "paths.ini")
        Dim Log As String = Path.Combine(ProgramFolder, "NPS.log")
        File.Delete(Paths)
        File.Delete(Log)
        ' TaskDone limits offline task 4 to one run. The next time the launcher appears, it is
        ' closed.
        Dim TaskDone As Boolean = False
        Dim NextBefore, NextAfter As Boolean

        Dim Messages As List(Of String) = RunProgram(Function(Window)
                                                         If TypeOf Window Is frmStart Then
                                                             If TaskDone Then
                                                                 Window.Close()
                                                                 Return True
                                                             End If
                                                             TaskDone = True
                                                             ' Offline task 4 is expected to open the setup
                                                             ' wizard that is handled below.
                                                             CType(Window, frmStart).cboOffline.SelectedIndex = 4
                                                             ClickLater(CType(Window, frmStart).cmdRunOffline)
                                                             Return False
                                                         End If
                                                         Dim Wizard As frmSetupWizard = TryCast(Window, frmSetupWizard)
                                                         If Wizard Is Nothing Then Return False
                                                         ' Next starts disabled on the standalone page and is
                                                         ' enabled only after a temp folder choice, as
                                                         ' UpdateStepChoosesTheNextStepPerChoice also
                                                         ' expects.
                                                         NextBefore = Wizard.cmdWizardNext.Enabled
                                                         Wizard.optStandaloneConfigurationTempApp.Checked = True
                                                         NextAfter = Wizard.cmdWizardNext.Enabled
                                                         Wizard.cmdWizardNext.PerformClick()
                                                         Assert.True(Wizard.pagInstallationComplete.Visible)
                                                         Wizard.cmdWizardNext.PerformClick()
                                                         Return True
                                                     End Function)

        Assert.False(NextBefore)
        Assert.True(NextAfter)
        ' The chosen option writes Temp relative to %apppath% and an empty Config key, in this
        ' order of sections.
        Assert.Equal({"[Paths]", "Temp=%apppath%\Temp", "[General]", "Config="}, File.ReadAllLines(Paths))
        Assert.Single(Messages)
        ' The single empty line means NPS.exe was started once with no arguments.
        Assert.Equal({""}, WaitForLog(ProgramFolder))
        ' paths.ini sits in the shared program folder, so it is removed before any later test runs
        ' there.
        File.Delete(Paths)
    End Sub

    <Fact>
    Public Sub SetupWizardInstallsThroughTheAdvancedPages()
        Dim Destination As String = Path.Combine(NewFolder(), "NPS")
        Dim Session As String = Path.Combine(NewFolder(), "install.ini")
        File.WriteAllLines(Session, {"[Paths]", "AppPath=" & Destination, "[Options]", "DesktopShortcut=False", "Run=False"})
        ' This IniFile is created with True. As IniFileHoldsWritesUntilSave shows, writes made
        ' through it stay in memory until Save, so the file reflects only what the wizard saves.
        mdlGeneral.InstallConfig = New IniFile(Session, True)
        Dim Pages As New List(Of String)
        Dim ExitClicked, ExitAsked As Boolean

        RunProgram(Function(Window)
                       ' Message boxes are answered here, before RunProgram's default Yes would
                       ' accept the exit.
                       If Window.GetType().Name.Contains("MessageBox") Then
                           ' The first Exit is answered No: the wizard stays.
                           ExitAsked = True
                           Window.DialogResult = DialogResult.No
                           Return True
                       End If
                       Dim Wizard As frmSetupWizard = TryCast(Window, frmSetupWizard)
                       If Wizard Is Nothing Then Return False
                       ' Exit is clicked once, deferred past this tick. The function returns False
                       ' until the box has been answered, so the wizard is offered again on later
                       ' ticks.
                       If Not ExitClicked Then
                           ExitClicked = True
                           ClickLater(Wizard.cmdWizardExit)
                       End If
                       If Not ExitAsked Then Return False
                       Wizard.optInstallationTypeSingleUser.Checked = True
                       Wizard.chkInstallationTypeAdvanced.Checked = True
                       ' Next, Back, Next, Next passes through Destination, back to Installation
                       ' Type, then Destination again and Additional Options. Each title is
                       ' recorded after its click.
                       For Each Button As Button In {Wizard.cmdWizardNext, Wizard.cmdWizardBack, Wizard.cmdWizardNext, Wizard.cmdWizardNext}
                           Button.PerformClick()
                           Pages.Add(Wizard.txtTitle.Text)
                       Next
                       ' Unchecking this box makes the saved session hold UninstallShortcut=False,
                       ' which is read back at the end.
                       Wizard.chkInstallOptionsShortcutUninstall.Checked = False
                       Wizard.cmdWizardNext.PerformClick()
                       ' Install closes the wizard; one still open has not installed, and the run ends.
                       If Wizard.Visible Then Application.ExitThread()
                       Return True
                   End Function, "/install:pagInstallationType")

        Assert.True(ExitAsked)
        Assert.Equal({"Destination Directory", "Select Installation Type", "Destination Directory", "Additional Options"}, Pages)
        Assert.True(File.Exists(Path.Combine(Destination, "NPS.exe")))
        Assert.True(File.Exists(Path.Combine(Destination, "NPS.exe.so")))
        ' The session never set StartMenuGroup, so "True" is the value the wizard saved from its
        ' own default.
        Assert.Equal("True", New IniFile(Session).GetString("Options", "StartMenuGroup", ""))
        Assert.Equal("False", New IniFile(Session).GetString("Options", "UninstallShortcut", ""))
    End Sub

    <Fact>
    Public Sub SplashShowsProgressAndCanBeDragged()
        ' OnMouseDown and the other handlers are protected on Control, so reflection calls them to
        ' simulate mouse input on the label.
        Dim Raise As Action(Of Control, String, MouseEventArgs) = Sub(Target, Name, e) GetType(Control).GetMethod(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Target, {e})
        Using Splash As New frmSplash
            Splash.Show()
            Assert.Contains(Splash, HybridInstances)
            Splash.UpdateProgressSmall("NPS.exe")
            Splash.UpdateProgressLarge("Initializing...")
            Assert.Equal("Initializing...", Splash.lblLoading1.Text)
            Assert.Equal("", Splash.lblLoading2.Text)
            Dim Start As Point = Splash.Location
            ' Pressing at (10,10) and moving to (25,40) with the left button held should move the
            ' splash by (15,30). The later move, made with no button held, must not move it.
            Raise(Splash.lblLoading1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
            Raise(Splash.lblLoading1, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 25, 40, 0))
            Raise(Splash.lblLoading1, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 25, 40, 0))
            Raise(Splash.lblLoading1, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 90, 90, 0))
            Assert.Equal(New Point(Start.X + 15, Start.Y + 30), Splash.Location)
            Splash.Close()
            Assert.DoesNotContain(Splash, HybridInstances)
        End Using
    End Sub
End Class
