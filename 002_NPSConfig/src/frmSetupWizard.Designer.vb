<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetupWizard
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetupWizard))
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.BottomPanelTopLine = New System.Windows.Forms.PictureBox()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.txtTitle = New System.Windows.Forms.RichTextBox()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.cmdWizardNext = New System.Windows.Forms.Button()
        Me.cmdWizardBack = New System.Windows.Forms.Button()
        Me.cmdWizardExit = New System.Windows.Forms.Button()
        Me.PanelBottomBorder = New System.Windows.Forms.PictureBox()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.pagDestination = New System.Windows.Forms.Panel()
        Me.lblDestinationStatus = New System.Windows.Forms.Label()
        Me.cmdDestinationBrowse = New System.Windows.Forms.Button()
        Me.txtDestination = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.pagInstallOptions = New System.Windows.Forms.Panel()
        Me.lblInstallOptionsOptimize = New System.Windows.Forms.Label()
        Me.chkInstallOptionsRun = New System.Windows.Forms.CheckBox()
        Me.chkInstallOptionsOptimize = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkInstallOptionsShortcutUninstall = New System.Windows.Forms.CheckBox()
        Me.chkInstallOptionsShortcutStartMenu = New System.Windows.Forms.CheckBox()
        Me.chkInstallOptionsShortcutDesktop = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pagStandaloneConfiguration = New System.Windows.Forms.Panel()
        Me.optStandaloneConfigurationTempApp = New System.Windows.Forms.RadioButton()
        Me.optStandaloneConfigurationTempSystem = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pagProgress = New System.Windows.Forms.Panel()
        Me.lblProgressSmall = New System.Windows.Forms.Label()
        Me.lblProgressLarge = New System.Windows.Forms.Label()
        Me.prgProgress = New System.Windows.Forms.ProgressBar()
        Me.pagInstallationType = New System.Windows.Forms.Panel()
        Me.lblInstallationTypeFullError = New System.Windows.Forms.Label()
        Me.chkInstallationTypeAdvanced = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblInstallationTypeFull = New System.Windows.Forms.Label()
        Me.optInstallationTypeStandalone = New System.Windows.Forms.RadioButton()
        Me.optInstallationTypeSingleUser = New System.Windows.Forms.RadioButton()
        Me.optInstallationTypeFull = New System.Windows.Forms.RadioButton()
        Me.pagInstallationComplete = New System.Windows.Forms.Panel()
        Me.lblInstallationComplete1 = New System.Windows.Forms.Label()
        Me.pagInstallationType2 = New System.Windows.Forms.Panel()
        Me.lblInstallationType2Advanced = New System.Windows.Forms.Label()
        Me.lblInstallationType2Update = New System.Windows.Forms.Label()
        Me.optInstallationType2Advanced = New System.Windows.Forms.RadioButton()
        Me.optInstallationType2Update = New System.Windows.Forms.RadioButton()
        Me.pagBlank = New System.Windows.Forms.Panel()
        Me.pnlTop.SuspendLayout()
        CType(Me.BottomPanelTopLine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBottom.SuspendLayout()
        CType(Me.PanelBottomBorder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMain.SuspendLayout()
        Me.pagDestination.SuspendLayout()
        Me.pagInstallOptions.SuspendLayout()
        Me.pagStandaloneConfiguration.SuspendLayout()
        Me.pagProgress.SuspendLayout()
        Me.pagInstallationType.SuspendLayout()
        Me.pagInstallationComplete.SuspendLayout()
        Me.pagInstallationType2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTop.BackColor = System.Drawing.SystemColors.Window
        Me.pnlTop.Controls.Add(Me.BottomPanelTopLine)
        Me.pnlTop.Controls.Add(Me.picIcon)
        Me.pnlTop.Controls.Add(Me.txtTitle)
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(512, 58)
        Me.pnlTop.TabIndex = 12
        '
        'BottomPanelTopLine
        '
        Me.BottomPanelTopLine.BackColor = System.Drawing.SystemColors.ControlDark
        Me.BottomPanelTopLine.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BottomPanelTopLine.Location = New System.Drawing.Point(0, 57)
        Me.BottomPanelTopLine.Name = "BottomPanelTopLine"
        Me.BottomPanelTopLine.Size = New System.Drawing.Size(512, 1)
        Me.BottomPanelTopLine.TabIndex = 5
        Me.BottomPanelTopLine.TabStop = False
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picIcon.Image = My.Resources.Resources.nps_obsidian_icon_32
        Me.picIcon.Location = New System.Drawing.Point(471, 12)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(33, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picIcon.TabIndex = 1
        Me.picIcon.TabStop = False
        '
        'txtTitle
        '
        Me.txtTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTitle.BackColor = System.Drawing.SystemColors.Window
        Me.txtTitle.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTitle.Location = New System.Drawing.Point(21, 15)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.ReadOnly = True
        Me.txtTitle.Size = New System.Drawing.Size(431, 39)
        Me.txtTitle.TabIndex = 1
        Me.txtTitle.Text = "Select Installation Type"
        '
        'pnlBottom
        '
        Me.pnlBottom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlBottom.Controls.Add(Me.cmdWizardNext)
        Me.pnlBottom.Controls.Add(Me.cmdWizardBack)
        Me.pnlBottom.Controls.Add(Me.cmdWizardExit)
        Me.pnlBottom.Controls.Add(Me.PanelBottomBorder)
        Me.pnlBottom.Location = New System.Drawing.Point(0, 354)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(512, 40)
        Me.pnlBottom.TabIndex = 15
        '
        'cmdWizardNext
        '
        Me.cmdWizardNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdWizardNext.Location = New System.Drawing.Point(424, 8)
        Me.cmdWizardNext.Name = "cmdWizardNext"
        Me.cmdWizardNext.Size = New System.Drawing.Size(80, 22)
        Me.cmdWizardNext.TabIndex = 18
        Me.cmdWizardNext.Text = "&Next >"
        Me.cmdWizardNext.UseVisualStyleBackColor = True
        '
        'cmdWizardBack
        '
        Me.cmdWizardBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdWizardBack.Location = New System.Drawing.Point(343, 8)
        Me.cmdWizardBack.Name = "cmdWizardBack"
        Me.cmdWizardBack.Size = New System.Drawing.Size(80, 22)
        Me.cmdWizardBack.TabIndex = 17
        Me.cmdWizardBack.Text = "< &Back"
        Me.cmdWizardBack.UseVisualStyleBackColor = True
        '
        'cmdWizardExit
        '
        Me.cmdWizardExit.Location = New System.Drawing.Point(8, 8)
        Me.cmdWizardExit.Name = "cmdWizardExit"
        Me.cmdWizardExit.Size = New System.Drawing.Size(80, 22)
        Me.cmdWizardExit.TabIndex = 16
        Me.cmdWizardExit.Text = "E&xit"
        Me.cmdWizardExit.UseVisualStyleBackColor = True
        '
        'PanelBottomBorder
        '
        Me.PanelBottomBorder.BackColor = System.Drawing.SystemColors.ControlDark
        Me.PanelBottomBorder.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelBottomBorder.Location = New System.Drawing.Point(0, 0)
        Me.PanelBottomBorder.Name = "PanelBottomBorder"
        Me.PanelBottomBorder.Size = New System.Drawing.Size(512, 1)
        Me.PanelBottomBorder.TabIndex = 15
        Me.PanelBottomBorder.TabStop = False
        '
        'pnlMain
        '
        Me.pnlMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlMain.Controls.Add(Me.pagDestination)
        Me.pnlMain.Controls.Add(Me.pagInstallOptions)
        Me.pnlMain.Controls.Add(Me.pagStandaloneConfiguration)
        Me.pnlMain.Controls.Add(Me.pagProgress)
        Me.pnlMain.Controls.Add(Me.pagInstallationType)
        Me.pnlMain.Controls.Add(Me.pagInstallationComplete)
        Me.pnlMain.Controls.Add(Me.pagInstallationType2)
        Me.pnlMain.Controls.Add(Me.pagBlank)
        Me.pnlMain.Location = New System.Drawing.Point(0, 58)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(512, 298)
        Me.pnlMain.TabIndex = 16
        '
        'pagDestination
        '
        Me.pagDestination.Controls.Add(Me.lblDestinationStatus)
        Me.pagDestination.Controls.Add(Me.cmdDestinationBrowse)
        Me.pagDestination.Controls.Add(Me.txtDestination)
        Me.pagDestination.Controls.Add(Me.Label7)
        Me.pagDestination.Location = New System.Drawing.Point(312, 248)
        Me.pagDestination.Name = "pagDestination"
        Me.pagDestination.Size = New System.Drawing.Size(512, 296)
        Me.pagDestination.TabIndex = 5
        Me.pagDestination.Visible = False
        '
        'lblDestinationStatus
        '
        Me.lblDestinationStatus.BackColor = System.Drawing.SystemColors.Info
        Me.lblDestinationStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDestinationStatus.ForeColor = System.Drawing.SystemColors.InfoText
        Me.lblDestinationStatus.Location = New System.Drawing.Point(24, 80)
        Me.lblDestinationStatus.Name = "lblDestinationStatus"
        Me.lblDestinationStatus.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.lblDestinationStatus.Size = New System.Drawing.Size(472, 23)
        Me.lblDestinationStatus.TabIndex = 9
        Me.lblDestinationStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDestinationStatus.Visible = False
        '
        'cmdDestinationBrowse
        '
        Me.cmdDestinationBrowse.Location = New System.Drawing.Point(416, 48)
        Me.cmdDestinationBrowse.Name = "cmdDestinationBrowse"
        Me.cmdDestinationBrowse.Size = New System.Drawing.Size(80, 21)
        Me.cmdDestinationBrowse.TabIndex = 2
        Me.cmdDestinationBrowse.Text = "&Browse..."
        Me.cmdDestinationBrowse.UseVisualStyleBackColor = True
        '
        'txtDestination
        '
        Me.txtDestination.Location = New System.Drawing.Point(24, 48)
        Me.txtDestination.Name = "txtDestination"
        Me.txtDestination.Size = New System.Drawing.Size(384, 20)
        Me.txtDestination.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(24, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(281, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "NPS Image Editor will be installed to the following location:"
        '
        'pagInstallOptions
        '
        Me.pagInstallOptions.Controls.Add(Me.lblInstallOptionsOptimize)
        Me.pagInstallOptions.Controls.Add(Me.chkInstallOptionsRun)
        Me.pagInstallOptions.Controls.Add(Me.chkInstallOptionsOptimize)
        Me.pagInstallOptions.Controls.Add(Me.Label6)
        Me.pagInstallOptions.Controls.Add(Me.chkInstallOptionsShortcutUninstall)
        Me.pagInstallOptions.Controls.Add(Me.chkInstallOptionsShortcutStartMenu)
        Me.pagInstallOptions.Controls.Add(Me.chkInstallOptionsShortcutDesktop)
        Me.pagInstallOptions.Controls.Add(Me.Label5)
        Me.pagInstallOptions.Location = New System.Drawing.Point(96, 264)
        Me.pagInstallOptions.Name = "pagInstallOptions"
        Me.pagInstallOptions.Size = New System.Drawing.Size(512, 296)
        Me.pagInstallOptions.TabIndex = 8
        Me.pagInstallOptions.Visible = False
        '
        'lblInstallOptionsOptimize
        '
        Me.lblInstallOptionsOptimize.BackColor = System.Drawing.SystemColors.Info
        Me.lblInstallOptionsOptimize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblInstallOptionsOptimize.ForeColor = System.Drawing.SystemColors.InfoText
        Me.lblInstallOptionsOptimize.Location = New System.Drawing.Point(24, 200)
        Me.lblInstallOptionsOptimize.Name = "lblInstallOptionsOptimize"
        Me.lblInstallOptionsOptimize.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.lblInstallOptionsOptimize.Size = New System.Drawing.Size(432, 23)
        Me.lblInstallOptionsOptimize.TabIndex = 8
        Me.lblInstallOptionsOptimize.Text = "Only a Full installation can be optimized"
        Me.lblInstallOptionsOptimize.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblInstallOptionsOptimize.Visible = False
        '
        'chkInstallOptionsRun
        '
        Me.chkInstallOptionsRun.AutoSize = True
        Me.chkInstallOptionsRun.Location = New System.Drawing.Point(24, 152)
        Me.chkInstallOptionsRun.Name = "chkInstallOptionsRun"
        Me.chkInstallOptionsRun.Size = New System.Drawing.Size(244, 17)
        Me.chkInstallOptionsRun.TabIndex = 6
        Me.chkInstallOptionsRun.Text = "Run NPS Image Editor when finished installing"
        Me.chkInstallOptionsRun.UseVisualStyleBackColor = True
        '
        'chkInstallOptionsOptimize
        '
        Me.chkInstallOptionsOptimize.AutoSize = True
        Me.chkInstallOptionsOptimize.Location = New System.Drawing.Point(24, 176)
        Me.chkInstallOptionsOptimize.Name = "chkInstallOptionsOptimize"
        Me.chkInstallOptionsOptimize.Size = New System.Drawing.Size(201, 17)
        Me.chkInstallOptionsOptimize.TabIndex = 5
        Me.chkInstallOptionsOptimize.Text = "Optimize performance for your system"
        Me.chkInstallOptionsOptimize.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(24, 128)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(101, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Additional Tasks"
        '
        'chkInstallOptionsShortcutUninstall
        '
        Me.chkInstallOptionsShortcutUninstall.AutoSize = True
        Me.chkInstallOptionsShortcutUninstall.Location = New System.Drawing.Point(56, 88)
        Me.chkInstallOptionsShortcutUninstall.Name = "chkInstallOptionsShortcutUninstall"
        Me.chkInstallOptionsShortcutUninstall.Size = New System.Drawing.Size(366, 17)
        Me.chkInstallOptionsShortcutUninstall.TabIndex = 3
        Me.chkInstallOptionsShortcutUninstall.Text = "Include uninstall icon (the program is also uninstallable via Control Panel)"
        Me.chkInstallOptionsShortcutUninstall.UseVisualStyleBackColor = True
        '
        'chkInstallOptionsShortcutStartMenu
        '
        Me.chkInstallOptionsShortcutStartMenu.AutoSize = True
        Me.chkInstallOptionsShortcutStartMenu.Location = New System.Drawing.Point(32, 64)
        Me.chkInstallOptionsShortcutStartMenu.Name = "chkInstallOptionsShortcutStartMenu"
        Me.chkInstallOptionsShortcutStartMenu.Size = New System.Drawing.Size(147, 17)
        Me.chkInstallOptionsShortcutStartMenu.TabIndex = 2
        Me.chkInstallOptionsShortcutStartMenu.Text = "Start menu program folder"
        Me.chkInstallOptionsShortcutStartMenu.UseVisualStyleBackColor = True
        '
        'chkInstallOptionsShortcutDesktop
        '
        Me.chkInstallOptionsShortcutDesktop.AutoSize = True
        Me.chkInstallOptionsShortcutDesktop.Location = New System.Drawing.Point(32, 40)
        Me.chkInstallOptionsShortcutDesktop.Name = "chkInstallOptionsShortcutDesktop"
        Me.chkInstallOptionsShortcutDesktop.Size = New System.Drawing.Size(66, 17)
        Me.chkInstallOptionsShortcutDesktop.TabIndex = 1
        Me.chkInstallOptionsShortcutDesktop.Text = "Desktop"
        Me.chkInstallOptionsShortcutDesktop.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(24, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Shortcuts"
        '
        'pagStandaloneConfiguration
        '
        Me.pagStandaloneConfiguration.Controls.Add(Me.optStandaloneConfigurationTempApp)
        Me.pagStandaloneConfiguration.Controls.Add(Me.optStandaloneConfigurationTempSystem)
        Me.pagStandaloneConfiguration.Controls.Add(Me.Label4)
        Me.pagStandaloneConfiguration.Controls.Add(Me.Label3)
        Me.pagStandaloneConfiguration.Location = New System.Drawing.Point(0, 0)
        Me.pagStandaloneConfiguration.Name = "pagStandaloneConfiguration"
        Me.pagStandaloneConfiguration.Size = New System.Drawing.Size(512, 296)
        Me.pagStandaloneConfiguration.TabIndex = 6
        Me.pagStandaloneConfiguration.Visible = False
        '
        'optStandaloneConfigurationTempApp
        '
        Me.optStandaloneConfigurationTempApp.AutoSize = True
        Me.optStandaloneConfigurationTempApp.Location = New System.Drawing.Point(32, 136)
        Me.optStandaloneConfigurationTempApp.Name = "optStandaloneConfigurationTempApp"
        Me.optStandaloneConfigurationTempApp.Size = New System.Drawing.Size(387, 17)
        Me.optStandaloneConfigurationTempApp.TabIndex = 3
        Me.optStandaloneConfigurationTempApp.TabStop = True
        Me.optStandaloneConfigurationTempApp.Text = "Store temporary files in application directory (will not work on read-only media)" & _
            ""
        Me.optStandaloneConfigurationTempApp.UseVisualStyleBackColor = True
        '
        'optStandaloneConfigurationTempSystem
        '
        Me.optStandaloneConfigurationTempSystem.AutoSize = True
        Me.optStandaloneConfigurationTempSystem.Location = New System.Drawing.Point(32, 112)
        Me.optStandaloneConfigurationTempSystem.Name = "optStandaloneConfigurationTempSystem"
        Me.optStandaloneConfigurationTempSystem.Size = New System.Drawing.Size(404, 17)
        Me.optStandaloneConfigurationTempSystem.TabIndex = 2
        Me.optStandaloneConfigurationTempSystem.TabStop = True
        Me.optStandaloneConfigurationTempSystem.Text = "Store temporary files in system temp directory (better performance, less portabili" & _
            "ty)"
        Me.optStandaloneConfigurationTempSystem.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(24, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(464, 48)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = resources.GetString("Label4.Text")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(24, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Temporary Files"
        '
        'pagProgress
        '
        Me.pagProgress.Controls.Add(Me.lblProgressSmall)
        Me.pagProgress.Controls.Add(Me.lblProgressLarge)
        Me.pagProgress.Controls.Add(Me.prgProgress)
        Me.pagProgress.Location = New System.Drawing.Point(248, 232)
        Me.pagProgress.Name = "pagProgress"
        Me.pagProgress.Size = New System.Drawing.Size(512, 296)
        Me.pagProgress.TabIndex = 7
        Me.pagProgress.Visible = False
        '
        'lblProgressSmall
        '
        Me.lblProgressSmall.AutoSize = True
        Me.lblProgressSmall.Location = New System.Drawing.Point(32, 128)
        Me.lblProgressSmall.Name = "lblProgressSmall"
        Me.lblProgressSmall.Size = New System.Drawing.Size(72, 13)
        Me.lblProgressSmall.TabIndex = 2
        Me.lblProgressSmall.Text = "progressSmall"
        '
        'lblProgressLarge
        '
        Me.lblProgressLarge.AutoSize = True
        Me.lblProgressLarge.Location = New System.Drawing.Point(32, 96)
        Me.lblProgressLarge.Name = "lblProgressLarge"
        Me.lblProgressLarge.Size = New System.Drawing.Size(74, 13)
        Me.lblProgressLarge.TabIndex = 1
        Me.lblProgressLarge.Text = "progressLarge"
        '
        'prgProgress
        '
        Me.prgProgress.Location = New System.Drawing.Point(32, 56)
        Me.prgProgress.Name = "prgProgress"
        Me.prgProgress.Size = New System.Drawing.Size(456, 24)
        Me.prgProgress.TabIndex = 0
        '
        'pagInstallationType
        '
        Me.pagInstallationType.Controls.Add(Me.lblInstallationTypeFullError)
        Me.pagInstallationType.Controls.Add(Me.chkInstallationTypeAdvanced)
        Me.pagInstallationType.Controls.Add(Me.Label2)
        Me.pagInstallationType.Controls.Add(Me.Label1)
        Me.pagInstallationType.Controls.Add(Me.lblInstallationTypeFull)
        Me.pagInstallationType.Controls.Add(Me.optInstallationTypeStandalone)
        Me.pagInstallationType.Controls.Add(Me.optInstallationTypeSingleUser)
        Me.pagInstallationType.Controls.Add(Me.optInstallationTypeFull)
        Me.pagInstallationType.Location = New System.Drawing.Point(456, 64)
        Me.pagInstallationType.Name = "pagInstallationType"
        Me.pagInstallationType.Size = New System.Drawing.Size(512, 296)
        Me.pagInstallationType.TabIndex = 1
        Me.pagInstallationType.Visible = False
        '
        'lblInstallationTypeFullError
        '
        Me.lblInstallationTypeFullError.BackColor = System.Drawing.SystemColors.Info
        Me.lblInstallationTypeFullError.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblInstallationTypeFullError.ForeColor = System.Drawing.SystemColors.InfoText
        Me.lblInstallationTypeFullError.Location = New System.Drawing.Point(48, 80)
        Me.lblInstallationTypeFullError.Name = "lblInstallationTypeFullError"
        Me.lblInstallationTypeFullError.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.lblInstallationTypeFullError.Size = New System.Drawing.Size(432, 23)
        Me.lblInstallationTypeFullError.TabIndex = 7
        Me.lblInstallationTypeFullError.Text = "Run the installer as an administrator to perform a Full Installation"
        Me.lblInstallationTypeFullError.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblInstallationTypeFullError.Visible = False
        '
        'chkInstallationTypeAdvanced
        '
        Me.chkInstallationTypeAdvanced.AutoSize = True
        Me.chkInstallationTypeAdvanced.Location = New System.Drawing.Point(32, 264)
        Me.chkInstallationTypeAdvanced.Name = "chkInstallationTypeAdvanced"
        Me.chkInstallationTypeAdvanced.Size = New System.Drawing.Size(200, 17)
        Me.chkInstallationTypeAdvanced.TabIndex = 6
        Me.chkInstallationTypeAdvanced.Text = "Display advanced installation options"
        Me.chkInstallationTypeAdvanced.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(48, 208)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(432, 32)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Installs NPS Image Editor and all components to a single self-contained folder. T" & _
            "his allows you to run NPS Image Editor directly from a flash drive or network sh" & _
            "are."
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(48, 128)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(432, 32)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Installs NPS Image Editor for the current user only. This does not require admini" & _
            "strative rights, allowing any user to install it."
        '
        'lblInstallationTypeFull
        '
        Me.lblInstallationTypeFull.Location = New System.Drawing.Point(48, 48)
        Me.lblInstallationTypeFull.Name = "lblInstallationTypeFull"
        Me.lblInstallationTypeFull.Size = New System.Drawing.Size(432, 32)
        Me.lblInstallationTypeFull.TabIndex = 3
        Me.lblInstallationTypeFull.Text = "Installs NPS Image Editor for all users of this computer, and optimizes performan" & _
            "ce for your particular system. This is the most popular and widely supported con" & _
            "figuration."
        '
        'optInstallationTypeStandalone
        '
        Me.optInstallationTypeStandalone.AutoSize = True
        Me.optInstallationTypeStandalone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optInstallationTypeStandalone.Location = New System.Drawing.Point(32, 184)
        Me.optInstallationTypeStandalone.Name = "optInstallationTypeStandalone"
        Me.optInstallationTypeStandalone.Size = New System.Drawing.Size(89, 17)
        Me.optInstallationTypeStandalone.TabIndex = 2
        Me.optInstallationTypeStandalone.Text = "&Standalone"
        Me.optInstallationTypeStandalone.UseVisualStyleBackColor = True
        '
        'optInstallationTypeSingleUser
        '
        Me.optInstallationTypeSingleUser.AutoSize = True
        Me.optInstallationTypeSingleUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optInstallationTypeSingleUser.Location = New System.Drawing.Point(32, 104)
        Me.optInstallationTypeSingleUser.Name = "optInstallationTypeSingleUser"
        Me.optInstallationTypeSingleUser.Size = New System.Drawing.Size(156, 17)
        Me.optInstallationTypeSingleUser.TabIndex = 1
        Me.optInstallationTypeSingleUser.Text = "Single &User Installation"
        Me.optInstallationTypeSingleUser.UseVisualStyleBackColor = True
        '
        'optInstallationTypeFull
        '
        Me.optInstallationTypeFull.AutoSize = True
        Me.optInstallationTypeFull.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optInstallationTypeFull.Location = New System.Drawing.Point(32, 24)
        Me.optInstallationTypeFull.Name = "optInstallationTypeFull"
        Me.optInstallationTypeFull.Size = New System.Drawing.Size(111, 17)
        Me.optInstallationTypeFull.TabIndex = 0
        Me.optInstallationTypeFull.Text = "&Full Installation"
        Me.optInstallationTypeFull.UseVisualStyleBackColor = True
        '
        'pagInstallationComplete
        '
        Me.pagInstallationComplete.Controls.Add(Me.lblInstallationComplete1)
        Me.pagInstallationComplete.Location = New System.Drawing.Point(96, 272)
        Me.pagInstallationComplete.Name = "pagInstallationComplete"
        Me.pagInstallationComplete.Size = New System.Drawing.Size(512, 272)
        Me.pagInstallationComplete.TabIndex = 4
        Me.pagInstallationComplete.Visible = False
        '
        'lblInstallationComplete1
        '
        Me.lblInstallationComplete1.Location = New System.Drawing.Point(32, 16)
        Me.lblInstallationComplete1.Name = "lblInstallationComplete1"
        Me.lblInstallationComplete1.Size = New System.Drawing.Size(456, 64)
        Me.lblInstallationComplete1.TabIndex = 0
        Me.lblInstallationComplete1.Text = "NPS Image Editor has successfully been installed." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Click Finish to" & _
            " complete the installation."
        '
        'pagInstallationType2
        '
        Me.pagInstallationType2.Controls.Add(Me.lblInstallationType2Advanced)
        Me.pagInstallationType2.Controls.Add(Me.lblInstallationType2Update)
        Me.pagInstallationType2.Controls.Add(Me.optInstallationType2Advanced)
        Me.pagInstallationType2.Controls.Add(Me.optInstallationType2Update)
        Me.pagInstallationType2.Location = New System.Drawing.Point(488, 104)
        Me.pagInstallationType2.Name = "pagInstallationType2"
        Me.pagInstallationType2.Size = New System.Drawing.Size(512, 272)
        Me.pagInstallationType2.TabIndex = 2
        Me.pagInstallationType2.Visible = False
        '
        'lblInstallationType2Advanced
        '
        Me.lblInstallationType2Advanced.Location = New System.Drawing.Point(48, 120)
        Me.lblInstallationType2Advanced.Name = "lblInstallationType2Advanced"
        Me.lblInstallationType2Advanced.Size = New System.Drawing.Size(432, 32)
        Me.lblInstallationType2Advanced.TabIndex = 4
        Me.lblInstallationType2Advanced.Text = "Displays all available installation options"
        '
        'lblInstallationType2Update
        '
        Me.lblInstallationType2Update.Location = New System.Drawing.Point(48, 48)
        Me.lblInstallationType2Update.Name = "lblInstallationType2Update"
        Me.lblInstallationType2Update.Size = New System.Drawing.Size(432, 32)
        Me.lblInstallationType2Update.TabIndex = 3
        Me.lblInstallationType2Update.Text = "Upgrades the currently-installed version of NPS Image Editor to the latest versio" & _
            "n, preserving user settings."
        '
        'optInstallationType2Advanced
        '
        Me.optInstallationType2Advanced.AutoSize = True
        Me.optInstallationType2Advanced.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optInstallationType2Advanced.Location = New System.Drawing.Point(32, 96)
        Me.optInstallationType2Advanced.Name = "optInstallationType2Advanced"
        Me.optInstallationType2Advanced.Size = New System.Drawing.Size(94, 17)
        Me.optInstallationType2Advanced.TabIndex = 1
        Me.optInstallationType2Advanced.Text = "&Advanced..."
        Me.optInstallationType2Advanced.UseVisualStyleBackColor = True
        '
        'optInstallationType2Update
        '
        Me.optInstallationType2Update.AutoSize = True
        Me.optInstallationType2Update.Checked = True
        Me.optInstallationType2Update.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optInstallationType2Update.Location = New System.Drawing.Point(32, 24)
        Me.optInstallationType2Update.Name = "optInstallationType2Update"
        Me.optInstallationType2Update.Size = New System.Drawing.Size(66, 17)
        Me.optInstallationType2Update.TabIndex = 0
        Me.optInstallationType2Update.TabStop = True
        Me.optInstallationType2Update.Text = "&Update"
        Me.optInstallationType2Update.UseVisualStyleBackColor = True
        '
        'pagBlank
        '
        Me.pagBlank.Location = New System.Drawing.Point(416, 264)
        Me.pagBlank.Name = "pagBlank"
        Me.pagBlank.Size = New System.Drawing.Size(512, 296)
        Me.pagBlank.TabIndex = 0
        Me.pagBlank.Visible = False
        '
        'frmSetupWizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(512, 394)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.pnlMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmSetupWizard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "NPS Installer"
        Me.pnlTop.ResumeLayout(False)
        CType(Me.BottomPanelTopLine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBottom.ResumeLayout(False)
        CType(Me.PanelBottomBorder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMain.ResumeLayout(False)
        Me.pagDestination.ResumeLayout(False)
        Me.pagDestination.PerformLayout()
        Me.pagInstallOptions.ResumeLayout(False)
        Me.pagInstallOptions.PerformLayout()
        Me.pagStandaloneConfiguration.ResumeLayout(False)
        Me.pagStandaloneConfiguration.PerformLayout()
        Me.pagProgress.ResumeLayout(False)
        Me.pagProgress.PerformLayout()
        Me.pagInstallationType.ResumeLayout(False)
        Me.pagInstallationType.PerformLayout()
        Me.pagInstallationComplete.ResumeLayout(False)
        Me.pagInstallationType2.ResumeLayout(False)
        Me.pagInstallationType2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BottomPanelTopLine As System.Windows.Forms.PictureBox
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents txtTitle As System.Windows.Forms.RichTextBox
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents PanelBottomBorder As System.Windows.Forms.PictureBox
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents cmdWizardNext As System.Windows.Forms.Button
    Friend WithEvents cmdWizardBack As System.Windows.Forms.Button
    Friend WithEvents cmdWizardExit As System.Windows.Forms.Button
    Friend WithEvents pagInstallationType As System.Windows.Forms.Panel
    Friend WithEvents pagBlank As System.Windows.Forms.Panel
    Friend WithEvents optInstallationTypeStandalone As System.Windows.Forms.RadioButton
    Friend WithEvents optInstallationTypeSingleUser As System.Windows.Forms.RadioButton
    Friend WithEvents optInstallationTypeFull As System.Windows.Forms.RadioButton
    Friend WithEvents lblInstallationTypeFull As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkInstallationTypeAdvanced As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pagInstallationType2 As System.Windows.Forms.Panel
    Friend WithEvents lblInstallationType2Advanced As System.Windows.Forms.Label
    Friend WithEvents lblInstallationType2Update As System.Windows.Forms.Label
    Friend WithEvents optInstallationType2Advanced As System.Windows.Forms.RadioButton
    Friend WithEvents optInstallationType2Update As System.Windows.Forms.RadioButton
    Friend WithEvents pagInstallationComplete As System.Windows.Forms.Panel
    Friend WithEvents lblInstallationComplete1 As System.Windows.Forms.Label
    Friend WithEvents pagDestination As System.Windows.Forms.Panel
    Friend WithEvents lblInstallationTypeFullError As System.Windows.Forms.Label
    Friend WithEvents pagStandaloneConfiguration As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents optStandaloneConfigurationTempApp As System.Windows.Forms.RadioButton
    Friend WithEvents optStandaloneConfigurationTempSystem As System.Windows.Forms.RadioButton
    Friend WithEvents pagProgress As System.Windows.Forms.Panel
    Friend WithEvents lblProgressSmall As System.Windows.Forms.Label
    Friend WithEvents lblProgressLarge As System.Windows.Forms.Label
    Friend WithEvents prgProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents pagInstallOptions As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkInstallOptionsShortcutUninstall As System.Windows.Forms.CheckBox
    Friend WithEvents chkInstallOptionsShortcutStartMenu As System.Windows.Forms.CheckBox
    Friend WithEvents chkInstallOptionsShortcutDesktop As System.Windows.Forms.CheckBox
    Friend WithEvents chkInstallOptionsRun As System.Windows.Forms.CheckBox
    Friend WithEvents chkInstallOptionsOptimize As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblInstallOptionsOptimize As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmdDestinationBrowse As System.Windows.Forms.Button
    Friend WithEvents txtDestination As System.Windows.Forms.TextBox
    Friend WithEvents lblDestinationStatus As System.Windows.Forms.Label
End Class
