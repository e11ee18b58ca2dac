<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmColor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmColor))
        Me.pagRGBMixer = New System.Windows.Forms.Panel
        Me.txtRGB_A = New System.Windows.Forms.NumericUpDown
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.picRGB_AIndicator = New System.Windows.Forms.PictureBox
        Me.picRGB_A = New System.Windows.Forms.PictureBox
        Me.txtRGB_B = New System.Windows.Forms.NumericUpDown
        Me.txtRGB_G = New System.Windows.Forms.NumericUpDown
        Me.txtRGB_R = New System.Windows.Forms.NumericUpDown
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.tsSRGBMixer = New System.Windows.Forms.ToolStrip
        Me.tsSRGBMixer_Static = New System.Windows.Forms.ToolStripButton
        Me.tsSRGBMixer_Dynamic = New System.Windows.Forms.ToolStripButton
        Me.picRGB_BIndicator = New System.Windows.Forms.PictureBox
        Me.picRGB_B = New System.Windows.Forms.PictureBox
        Me.picRGB_GIndicator = New System.Windows.Forms.PictureBox
        Me.picRGB_G = New System.Windows.Forms.PictureBox
        Me.picRGB_RIndicator = New System.Windows.Forms.PictureBox
        Me.picRGB_R = New System.Windows.Forms.PictureBox
        Me.pnlColorInformation = New System.Windows.Forms.Panel
        Me.Label39 = New System.Windows.Forms.Label
        Me.lblA = New System.Windows.Forms.Label
        Me.lblPreview = New System.Windows.Forms.Label
        Me._labee_3 = New System.Windows.Forms.Label
        Me.lblHTML = New System.Windows.Forms.Label
        Me.picColor = New System.Windows.Forms.Panel
        Me._labee_0 = New System.Windows.Forms.Label
        Me._labee_1 = New System.Windows.Forms.Label
        Me._labee_2 = New System.Windows.Forms.Label
        Me.lblR = New System.Windows.Forms.Label
        Me.lblB = New System.Windows.Forms.Label
        Me.lblG = New System.Windows.Forms.Label
        Me.pnlCommandButtons = New System.Windows.Forms.Panel
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdAdvancedView = New System.Windows.Forms.Button
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer
        Me.pagRGBMixer.SuspendLayout()
        CType(Me.txtRGB_A, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRGB_AIndicator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRGB_A, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRGB_B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRGB_G, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRGB_R, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsSRGBMixer.SuspendLayout()
        CType(Me.picRGB_BIndicator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRGB_B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRGB_GIndicator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRGB_G, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRGB_RIndicator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRGB_R, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlColorInformation.SuspendLayout()
        Me.pnlCommandButtons.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pagRGBMixer
        '
        Me.pagRGBMixer.BackColor = System.Drawing.Color.Transparent
        Me.pagRGBMixer.Controls.Add(Me.txtRGB_A)
        Me.pagRGBMixer.Controls.Add(Me.Label42)
        Me.pagRGBMixer.Controls.Add(Me.Label41)
        Me.pagRGBMixer.Controls.Add(Me.picRGB_AIndicator)
        Me.pagRGBMixer.Controls.Add(Me.picRGB_A)
        Me.pagRGBMixer.Controls.Add(Me.txtRGB_B)
        Me.pagRGBMixer.Controls.Add(Me.txtRGB_G)
        Me.pagRGBMixer.Controls.Add(Me.txtRGB_R)
        Me.pagRGBMixer.Controls.Add(Me.Label27)
        Me.pagRGBMixer.Controls.Add(Me.Label28)
        Me.pagRGBMixer.Controls.Add(Me.Label29)
        Me.pagRGBMixer.Controls.Add(Me.Label14)
        Me.pagRGBMixer.Controls.Add(Me.Label15)
        Me.pagRGBMixer.Controls.Add(Me.Label13)
        Me.pagRGBMixer.Controls.Add(Me.tsSRGBMixer)
        Me.pagRGBMixer.Controls.Add(Me.picRGB_BIndicator)
        Me.pagRGBMixer.Controls.Add(Me.picRGB_B)
        Me.pagRGBMixer.Controls.Add(Me.picRGB_GIndicator)
        Me.pagRGBMixer.Controls.Add(Me.picRGB_G)
        Me.pagRGBMixer.Controls.Add(Me.picRGB_RIndicator)
        Me.pagRGBMixer.Controls.Add(Me.picRGB_R)
        Me.pagRGBMixer.Location = New System.Drawing.Point(8, 8)
        Me.pagRGBMixer.Name = "pagRGBMixer"
        Me.pagRGBMixer.Size = New System.Drawing.Size(360, 312)
        Me.pagRGBMixer.TabIndex = 283
        '
        'txtRGB_A
        '
        Me.txtRGB_A.Location = New System.Drawing.Point(280, 280)
        Me.txtRGB_A.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.txtRGB_A.Name = "txtRGB_A"
        Me.txtRGB_A.Size = New System.Drawing.Size(64, 20)
        Me.txtRGB_A.TabIndex = 305
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(280, 264)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(34, 13)
        Me.Label42.TabIndex = 304
        Me.Label42.Text = "Alpha"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(0, 216)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(19, 13)
        Me.Label41.TabIndex = 303
        Me.Label41.Text = "A:"
        '
        'picRGB_AIndicator
        '
        Me.picRGB_AIndicator.Image = My.Resources.Resources.arrowu
        Me.picRGB_AIndicator.Location = New System.Drawing.Point(304, 240)
        Me.picRGB_AIndicator.Name = "picRGB_AIndicator"
        Me.picRGB_AIndicator.Size = New System.Drawing.Size(10, 5)
        Me.picRGB_AIndicator.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRGB_AIndicator.TabIndex = 302
        Me.picRGB_AIndicator.TabStop = False
        '
        'picRGB_A
        '
        Me.picRGB_A.BackColor = System.Drawing.Color.White
        Me.picRGB_A.BackgroundImage = CType(resources.GetObject("picRGB_A.BackgroundImage"), System.Drawing.Image)
        Me.picRGB_A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picRGB_A.Location = New System.Drawing.Point(24, 208)
        Me.picRGB_A.Name = "picRGB_A"
        Me.picRGB_A.Size = New System.Drawing.Size(320, 32)
        Me.picRGB_A.TabIndex = 301
        Me.picRGB_A.TabStop = False
        '
        'txtRGB_B
        '
        Me.txtRGB_B.Location = New System.Drawing.Point(192, 280)
        Me.txtRGB_B.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.txtRGB_B.Name = "txtRGB_B"
        Me.txtRGB_B.Size = New System.Drawing.Size(64, 20)
        Me.txtRGB_B.TabIndex = 300
        '
        'txtRGB_G
        '
        Me.txtRGB_G.Location = New System.Drawing.Point(104, 280)
        Me.txtRGB_G.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.txtRGB_G.Name = "txtRGB_G"
        Me.txtRGB_G.Size = New System.Drawing.Size(64, 20)
        Me.txtRGB_G.TabIndex = 299
        '
        'txtRGB_R
        '
        Me.txtRGB_R.Location = New System.Drawing.Point(16, 280)
        Me.txtRGB_R.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.txtRGB_R.Name = "txtRGB_R"
        Me.txtRGB_R.Size = New System.Drawing.Size(64, 20)
        Me.txtRGB_R.TabIndex = 298
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(192, 264)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(28, 13)
        Me.Label27.TabIndex = 297
        Me.Label27.Text = "Blue"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(104, 264)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(39, 13)
        Me.Label28.TabIndex = 296
        Me.Label28.Text = "Green:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(16, 264)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(30, 13)
        Me.Label29.TabIndex = 295
        Me.Label29.Text = "Red:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(0, 104)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(20, 13)
        Me.Label14.TabIndex = 8
        Me.Label14.Text = "G:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(0, 160)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(19, 13)
        Me.Label15.TabIndex = 294
        Me.Label15.Text = "B:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(0, 49)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(20, 13)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "R:"
        '
        'tsSRGBMixer
        '
        Me.tsSRGBMixer.AutoSize = False
        Me.tsSRGBMixer.BackColor = System.Drawing.Color.Transparent
        Me.tsSRGBMixer.Dock = System.Windows.Forms.DockStyle.None
        Me.tsSRGBMixer.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsSRGBMixer_Static, Me.tsSRGBMixer_Dynamic})
        Me.tsSRGBMixer.Location = New System.Drawing.Point(0, 0)
        Me.tsSRGBMixer.Name = "tsSRGBMixer"
        Me.tsSRGBMixer.Padding = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.tsSRGBMixer.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tsSRGBMixer.Size = New System.Drawing.Size(224, 24)
        Me.tsSRGBMixer.TabIndex = 6
        '
        'tsSRGBMixer_Static
        '
        Me.tsSRGBMixer_Static.Checked = True
        Me.tsSRGBMixer_Static.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsSRGBMixer_Static.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsSRGBMixer_Static.Image = CType(resources.GetObject("tsSRGBMixer_Static.Image"), System.Drawing.Image)
        Me.tsSRGBMixer_Static.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSRGBMixer_Static.Name = "tsSRGBMixer_Static"
        Me.tsSRGBMixer_Static.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tsSRGBMixer_Static.Size = New System.Drawing.Size(46, 21)
        Me.tsSRGBMixer_Static.Text = "Static"
        '
        'tsSRGBMixer_Dynamic
        '
        Me.tsSRGBMixer_Dynamic.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsSRGBMixer_Dynamic.Image = CType(resources.GetObject("tsSRGBMixer_Dynamic.Image"), System.Drawing.Image)
        Me.tsSRGBMixer_Dynamic.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSRGBMixer_Dynamic.Name = "tsSRGBMixer_Dynamic"
        Me.tsSRGBMixer_Dynamic.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tsSRGBMixer_Dynamic.Size = New System.Drawing.Size(64, 21)
        Me.tsSRGBMixer_Dynamic.Text = "Dynamic"
        '
        'picRGB_BIndicator
        '
        Me.picRGB_BIndicator.Image = My.Resources.Resources.arrowu
        Me.picRGB_BIndicator.Location = New System.Drawing.Point(304, 184)
        Me.picRGB_BIndicator.Name = "picRGB_BIndicator"
        Me.picRGB_BIndicator.Size = New System.Drawing.Size(10, 5)
        Me.picRGB_BIndicator.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRGB_BIndicator.TabIndex = 5
        Me.picRGB_BIndicator.TabStop = False
        '
        'picRGB_B
        '
        Me.picRGB_B.BackColor = System.Drawing.Color.White
        Me.picRGB_B.BackgroundImage = CType(resources.GetObject("picRGB_B.BackgroundImage"), System.Drawing.Image)
        Me.picRGB_B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picRGB_B.Location = New System.Drawing.Point(24, 152)
        Me.picRGB_B.Name = "picRGB_B"
        Me.picRGB_B.Size = New System.Drawing.Size(320, 32)
        Me.picRGB_B.TabIndex = 4
        Me.picRGB_B.TabStop = False
        '
        'picRGB_GIndicator
        '
        Me.picRGB_GIndicator.Image = My.Resources.Resources.arrowu
        Me.picRGB_GIndicator.Location = New System.Drawing.Point(304, 127)
        Me.picRGB_GIndicator.Name = "picRGB_GIndicator"
        Me.picRGB_GIndicator.Size = New System.Drawing.Size(10, 5)
        Me.picRGB_GIndicator.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRGB_GIndicator.TabIndex = 3
        Me.picRGB_GIndicator.TabStop = False
        '
        'picRGB_G
        '
        Me.picRGB_G.BackColor = System.Drawing.Color.White
        Me.picRGB_G.BackgroundImage = CType(resources.GetObject("picRGB_G.BackgroundImage"), System.Drawing.Image)
        Me.picRGB_G.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picRGB_G.Location = New System.Drawing.Point(24, 97)
        Me.picRGB_G.Name = "picRGB_G"
        Me.picRGB_G.Size = New System.Drawing.Size(320, 30)
        Me.picRGB_G.TabIndex = 2
        Me.picRGB_G.TabStop = False
        '
        'picRGB_RIndicator
        '
        Me.picRGB_RIndicator.Image = My.Resources.Resources.arrowu
        Me.picRGB_RIndicator.Location = New System.Drawing.Point(304, 73)
        Me.picRGB_RIndicator.Name = "picRGB_RIndicator"
        Me.picRGB_RIndicator.Size = New System.Drawing.Size(10, 5)
        Me.picRGB_RIndicator.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRGB_RIndicator.TabIndex = 1
        Me.picRGB_RIndicator.TabStop = False
        '
        'picRGB_R
        '
        Me.picRGB_R.BackColor = System.Drawing.Color.White
        Me.picRGB_R.BackgroundImage = My.Resources.Resources.transparency_back
        Me.picRGB_R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picRGB_R.Location = New System.Drawing.Point(24, 41)
        Me.picRGB_R.Name = "picRGB_R"
        Me.picRGB_R.Size = New System.Drawing.Size(320, 32)
        Me.picRGB_R.TabIndex = 0
        Me.picRGB_R.TabStop = False
        '
        'pnlColorInformation
        '
        Me.pnlColorInformation.BackColor = System.Drawing.Color.Transparent
        Me.pnlColorInformation.Controls.Add(Me.Label39)
        Me.pnlColorInformation.Controls.Add(Me.lblA)
        Me.pnlColorInformation.Controls.Add(Me.lblPreview)
        Me.pnlColorInformation.Controls.Add(Me._labee_3)
        Me.pnlColorInformation.Controls.Add(Me.lblHTML)
        Me.pnlColorInformation.Controls.Add(Me.picColor)
        Me.pnlColorInformation.Controls.Add(Me._labee_0)
        Me.pnlColorInformation.Controls.Add(Me._labee_1)
        Me.pnlColorInformation.Controls.Add(Me._labee_2)
        Me.pnlColorInformation.Controls.Add(Me.lblR)
        Me.pnlColorInformation.Controls.Add(Me.lblB)
        Me.pnlColorInformation.Controls.Add(Me.lblG)
        Me.pnlColorInformation.Location = New System.Drawing.Point(384, 72)
        Me.pnlColorInformation.Name = "pnlColorInformation"
        Me.pnlColorInformation.Size = New System.Drawing.Size(96, 192)
        Me.pnlColorInformation.TabIndex = 295
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label39.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(0, 128)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label39.Size = New System.Drawing.Size(49, 17)
        Me.Label39.TabIndex = 274
        Me.Label39.Text = "Alpha:"
        '
        'lblA
        '
        Me.lblA.BackColor = System.Drawing.Color.Transparent
        Me.lblA.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblA.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblA.Location = New System.Drawing.Point(48, 128)
        Me.lblA.Name = "lblA"
        Me.lblA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblA.Size = New System.Drawing.Size(49, 17)
        Me.lblA.TabIndex = 275
        Me.lblA.Text = "0"
        '
        'lblPreview
        '
        Me.lblPreview.BackColor = System.Drawing.Color.Transparent
        Me.lblPreview.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPreview.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPreview.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPreview.Location = New System.Drawing.Point(0, 0)
        Me.lblPreview.Name = "lblPreview"
        Me.lblPreview.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPreview.Size = New System.Drawing.Size(96, 17)
        Me.lblPreview.TabIndex = 261
        Me.lblPreview.Text = "Color"
        Me.lblPreview.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_labee_3
        '
        Me._labee_3.BackColor = System.Drawing.Color.Transparent
        Me._labee_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._labee_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._labee_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._labee_3.Location = New System.Drawing.Point(0, 152)
        Me._labee_3.Name = "_labee_3"
        Me._labee_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._labee_3.Size = New System.Drawing.Size(89, 17)
        Me._labee_3.TabIndex = 267
        Me._labee_3.Text = "HTML Notation:"
        '
        'lblHTML
        '
        Me.lblHTML.BackColor = System.Drawing.Color.Transparent
        Me.lblHTML.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHTML.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHTML.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHTML.Location = New System.Drawing.Point(0, 168)
        Me.lblHTML.Name = "lblHTML"
        Me.lblHTML.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHTML.Size = New System.Drawing.Size(89, 17)
        Me.lblHTML.TabIndex = 266
        Me.lblHTML.Text = "#000000"
        '
        'picColor
        '
        Me.picColor.BackgroundImage = My.Resources.Resources.transparency_back
        Me.picColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picColor.Cursor = System.Windows.Forms.Cursors.Default
        Me.picColor.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picColor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picColor.Location = New System.Drawing.Point(0, 16)
        Me.picColor.Name = "picColor"
        Me.picColor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picColor.Size = New System.Drawing.Size(96, 50)
        Me.picColor.TabIndex = 4
        '
        '_labee_0
        '
        Me._labee_0.BackColor = System.Drawing.Color.Transparent
        Me._labee_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._labee_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._labee_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._labee_0.Location = New System.Drawing.Point(0, 80)
        Me._labee_0.Name = "_labee_0"
        Me._labee_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._labee_0.Size = New System.Drawing.Size(49, 17)
        Me._labee_0.TabIndex = 268
        Me._labee_0.Text = "Red:"
        '
        '_labee_1
        '
        Me._labee_1.BackColor = System.Drawing.Color.Transparent
        Me._labee_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._labee_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._labee_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._labee_1.Location = New System.Drawing.Point(0, 96)
        Me._labee_1.Name = "_labee_1"
        Me._labee_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._labee_1.Size = New System.Drawing.Size(49, 17)
        Me._labee_1.TabIndex = 269
        Me._labee_1.Text = "Green:"
        '
        '_labee_2
        '
        Me._labee_2.BackColor = System.Drawing.Color.Transparent
        Me._labee_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._labee_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._labee_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._labee_2.Location = New System.Drawing.Point(0, 112)
        Me._labee_2.Name = "_labee_2"
        Me._labee_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._labee_2.Size = New System.Drawing.Size(49, 17)
        Me._labee_2.TabIndex = 270
        Me._labee_2.Text = "Blue:"
        '
        'lblR
        '
        Me.lblR.BackColor = System.Drawing.Color.Transparent
        Me.lblR.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblR.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblR.Location = New System.Drawing.Point(48, 80)
        Me.lblR.Name = "lblR"
        Me.lblR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblR.Size = New System.Drawing.Size(49, 17)
        Me.lblR.TabIndex = 271
        Me.lblR.Text = "0"
        '
        'lblB
        '
        Me.lblB.BackColor = System.Drawing.Color.Transparent
        Me.lblB.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblB.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblB.Location = New System.Drawing.Point(48, 112)
        Me.lblB.Name = "lblB"
        Me.lblB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblB.Size = New System.Drawing.Size(49, 17)
        Me.lblB.TabIndex = 273
        Me.lblB.Text = "0"
        '
        'lblG
        '
        Me.lblG.BackColor = System.Drawing.Color.Transparent
        Me.lblG.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblG.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblG.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblG.Location = New System.Drawing.Point(48, 96)
        Me.lblG.Name = "lblG"
        Me.lblG.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblG.Size = New System.Drawing.Size(48, 17)
        Me.lblG.TabIndex = 272
        Me.lblG.Text = "0"
        '
        'pnlCommandButtons
        '
        Me.pnlCommandButtons.BackColor = System.Drawing.Color.Transparent
        Me.pnlCommandButtons.Controls.Add(Me.cmdOK)
        Me.pnlCommandButtons.Controls.Add(Me.cmdCancel)
        Me.pnlCommandButtons.Location = New System.Drawing.Point(376, 8)
        Me.pnlCommandButtons.Name = "pnlCommandButtons"
        Me.pnlCommandButtons.Size = New System.Drawing.Size(112, 64)
        Me.pnlCommandButtons.TabIndex = 296
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(0, 0)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(112, 25)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(0, 32)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(112, 25)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdAdvancedView
        '
        Me.cmdAdvancedView.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAdvancedView.Enabled = False
        Me.cmdAdvancedView.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdvancedView.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAdvancedView.Location = New System.Drawing.Point(376, 280)
        Me.cmdAdvancedView.Name = "cmdAdvancedView"
        Me.cmdAdvancedView.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAdvancedView.Size = New System.Drawing.Size(112, 25)
        Me.cmdAdvancedView.TabIndex = 297
        Me.cmdAdvancedView.Text = "&Advanced >>"
        Me.cmdAdvancedView.UseVisualStyleBackColor = True
        '
        'ToolStripContainer1
        '
        Me.ToolStripContainer1.ContentPanel.AutoScroll = True
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.cmdAdvancedView)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.pnlCommandButtons)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.pnlColorInformation)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.pagRGBMixer)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(500, 329)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(500, 329)
        Me.ToolStripContainer1.TabIndex = 298
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'frmColor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(500, 329)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmColor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "NPS Color Picker"
        Me.pagRGBMixer.ResumeLayout(False)
        Me.pagRGBMixer.PerformLayout()
        CType(Me.txtRGB_A, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRGB_AIndicator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRGB_A, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRGB_B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRGB_G, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRGB_R, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsSRGBMixer.ResumeLayout(False)
        Me.tsSRGBMixer.PerformLayout()
        CType(Me.picRGB_BIndicator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRGB_B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRGB_GIndicator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRGB_G, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRGB_RIndicator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRGB_R, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlColorInformation.ResumeLayout(False)
        Me.pnlCommandButtons.ResumeLayout(False)
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pagRGBMixer As System.Windows.Forms.Panel
    Friend WithEvents txtRGB_A As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents picRGB_AIndicator As System.Windows.Forms.PictureBox
    Friend WithEvents picRGB_A As System.Windows.Forms.PictureBox
    Friend WithEvents txtRGB_B As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtRGB_G As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtRGB_R As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents tsSRGBMixer As System.Windows.Forms.ToolStrip
    Friend WithEvents tsSRGBMixer_Static As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsSRGBMixer_Dynamic As System.Windows.Forms.ToolStripButton
    Friend WithEvents picRGB_BIndicator As System.Windows.Forms.PictureBox
    Friend WithEvents picRGB_B As System.Windows.Forms.PictureBox
    Friend WithEvents picRGB_GIndicator As System.Windows.Forms.PictureBox
    Friend WithEvents picRGB_G As System.Windows.Forms.PictureBox
    Friend WithEvents picRGB_RIndicator As System.Windows.Forms.PictureBox
    Friend WithEvents picRGB_R As System.Windows.Forms.PictureBox
    Friend WithEvents pnlColorInformation As System.Windows.Forms.Panel
    Public WithEvents Label39 As System.Windows.Forms.Label
    Public WithEvents lblA As System.Windows.Forms.Label
    Public WithEvents lblPreview As System.Windows.Forms.Label
    Public WithEvents _labee_3 As System.Windows.Forms.Label
    Public WithEvents lblHTML As System.Windows.Forms.Label
    Public WithEvents picColor As System.Windows.Forms.Panel
    Public WithEvents _labee_0 As System.Windows.Forms.Label
    Public WithEvents _labee_1 As System.Windows.Forms.Label
    Public WithEvents _labee_2 As System.Windows.Forms.Label
    Public WithEvents lblR As System.Windows.Forms.Label
    Public WithEvents lblB As System.Windows.Forms.Label
    Public WithEvents lblG As System.Windows.Forms.Label
    Friend WithEvents pnlCommandButtons As System.Windows.Forms.Panel
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdAdvancedView As System.Windows.Forms.Button
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
End Class
