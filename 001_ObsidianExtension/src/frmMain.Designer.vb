<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkChannelAlpha = New System.Windows.Forms.CheckBox()
        Me.chkChannelBlue = New System.Windows.Forms.CheckBox()
        Me.lblRadius = New System.Windows.Forms.Label()
        Me.chkChannelGreen = New System.Windows.Forms.CheckBox()
        Me.chkChannelRed = New System.Windows.Forms.CheckBox()
        Me.cmdPreview = New System.Windows.Forms.Button()
        Me.sldRadius = New System.Windows.Forms.TrackBar()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkAutoPreview = New System.Windows.Forms.CheckBox()
        Me.chkFitToFrame = New System.Windows.Forms.CheckBox()
        Me.picFilterPreview = New System.Windows.Forms.PictureBox()
        Me.pnlDialog = New System.Windows.Forms.Panel()
        Me.cboEdgeFillMode = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnlPreviewBox = New System.Windows.Forms.Panel()
        Me.picFilterPreviewL = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.PopupHelpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlControls = New System.Windows.Forms.Panel()
        Me.cmdReset = New System.Windows.Forms.Button()
        CType(Me.sldRadius, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFilterPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDialog.SuspendLayout()
        Me.pnlPreviewBox.SuspendLayout()
        CType(Me.picFilterPreviewL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlControls.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 176)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Apply to channels:"
        '
        'chkChannelAlpha
        '
        Me.chkChannelAlpha.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkChannelAlpha.Location = New System.Drawing.Point(240, 200)
        Me.chkChannelAlpha.Name = "chkChannelAlpha"
        Me.chkChannelAlpha.Size = New System.Drawing.Size(64, 17)
        Me.chkChannelAlpha.TabIndex = 4
        Me.chkChannelAlpha.Text = "Alpha"
        Me.chkChannelAlpha.UseVisualStyleBackColor = True
        '
        'chkChannelBlue
        '
        Me.chkChannelBlue.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkChannelBlue.Checked = True
        Me.chkChannelBlue.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkChannelBlue.Location = New System.Drawing.Point(168, 200)
        Me.chkChannelBlue.Name = "chkChannelBlue"
        Me.chkChannelBlue.Size = New System.Drawing.Size(64, 17)
        Me.chkChannelBlue.TabIndex = 3
        Me.chkChannelBlue.Text = "Blue"
        Me.chkChannelBlue.UseVisualStyleBackColor = True
        '
        'lblRadius
        '
        Me.lblRadius.Location = New System.Drawing.Point(304, 24)
        Me.lblRadius.Name = "lblRadius"
        Me.lblRadius.Size = New System.Drawing.Size(32, 16)
        Me.lblRadius.TabIndex = 14
        Me.lblRadius.Text = "0"
        Me.lblRadius.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkChannelGreen
        '
        Me.chkChannelGreen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkChannelGreen.Checked = True
        Me.chkChannelGreen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkChannelGreen.Location = New System.Drawing.Point(96, 200)
        Me.chkChannelGreen.Name = "chkChannelGreen"
        Me.chkChannelGreen.Size = New System.Drawing.Size(64, 17)
        Me.chkChannelGreen.TabIndex = 2
        Me.chkChannelGreen.Text = "Green"
        Me.chkChannelGreen.UseVisualStyleBackColor = True
        '
        'chkChannelRed
        '
        Me.chkChannelRed.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkChannelRed.Checked = True
        Me.chkChannelRed.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkChannelRed.Location = New System.Drawing.Point(24, 200)
        Me.chkChannelRed.Name = "chkChannelRed"
        Me.chkChannelRed.Size = New System.Drawing.Size(64, 17)
        Me.chkChannelRed.TabIndex = 1
        Me.chkChannelRed.Text = "Red"
        Me.chkChannelRed.UseVisualStyleBackColor = True
        '
        'cmdPreview
        '
        Me.cmdPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPreview.Location = New System.Drawing.Point(488, 176)
        Me.cmdPreview.Name = "cmdPreview"
        Me.cmdPreview.Size = New System.Drawing.Size(78, 24)
        Me.cmdPreview.TabIndex = 7
        Me.cmdPreview.Text = "&Preview"
        Me.cmdPreview.UseVisualStyleBackColor = True
        '
        'sldRadius
        '
        Me.sldRadius.Location = New System.Drawing.Point(16, 48)
        Me.sldRadius.Maximum = 255
        Me.sldRadius.Name = "sldRadius"
        Me.sldRadius.Size = New System.Drawing.Size(320, 45)
        Me.sldRadius.TabIndex = 0
        Me.sldRadius.TickFrequency = 8
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(400, 8)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(78, 24)
        Me.cmdOK.TabIndex = 9
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Blur Radius:"
        '
        'chkAutoPreview
        '
        Me.chkAutoPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkAutoPreview.Location = New System.Drawing.Point(361, 200)
        Me.chkAutoPreview.Name = "chkAutoPreview"
        Me.chkAutoPreview.Size = New System.Drawing.Size(104, 17)
        Me.chkAutoPreview.TabIndex = 6
        Me.chkAutoPreview.Text = "&Auto preview"
        Me.PopupHelpTooltip.SetToolTip(Me.chkAutoPreview, "Check this box to automatically update the preview image with" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "your new settings. Note that" & _
                " this may be slow for larger images.")
        Me.chkAutoPreview.UseVisualStyleBackColor = True
        '
        'chkFitToFrame
        '
        Me.chkFitToFrame.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkFitToFrame.Location = New System.Drawing.Point(361, 176)
        Me.chkFitToFrame.Name = "chkFitToFrame"
        Me.chkFitToFrame.Size = New System.Drawing.Size(104, 17)
        Me.chkFitToFrame.TabIndex = 5
        Me.chkFitToFrame.Text = "&Fit to frame"
        Me.PopupHelpTooltip.SetToolTip(Me.chkFitToFrame, "Check this option in order to see the entire image at once and to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "improve preview performance." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Unchec" & _
                "k this option to view the image pixel for pixel.")
        Me.chkFitToFrame.UseVisualStyleBackColor = True
        '
        'picFilterPreview
        '
        Me.picFilterPreview.BackColor = System.Drawing.Color.DarkRed
        Me.picFilterPreview.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.picFilterPreview.Location = New System.Drawing.Point(0, 0)
        Me.picFilterPreview.Name = "picFilterPreview"
        Me.picFilterPreview.Size = New System.Drawing.Size(50, 50)
        Me.picFilterPreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFilterPreview.TabIndex = 2
        Me.picFilterPreview.TabStop = False
        '
        'pnlDialog
        '
        Me.pnlDialog.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlDialog.BackColor = System.Drawing.Color.Transparent
        Me.pnlDialog.Controls.Add(Me.cboEdgeFillMode)
        Me.pnlDialog.Controls.Add(Me.Label3)
        Me.pnlDialog.Controls.Add(Me.Label2)
        Me.pnlDialog.Controls.Add(Me.chkChannelAlpha)
        Me.pnlDialog.Controls.Add(Me.chkChannelBlue)
        Me.pnlDialog.Controls.Add(Me.lblRadius)
        Me.pnlDialog.Controls.Add(Me.chkChannelGreen)
        Me.pnlDialog.Controls.Add(Me.sldRadius)
        Me.pnlDialog.Controls.Add(Me.chkChannelRed)
        Me.pnlDialog.Controls.Add(Me.Label1)
        Me.pnlDialog.Controls.Add(Me.cmdPreview)
        Me.pnlDialog.Controls.Add(Me.chkAutoPreview)
        Me.pnlDialog.Controls.Add(Me.chkFitToFrame)
        Me.pnlDialog.Controls.Add(Me.pnlPreviewBox)
        Me.pnlDialog.Location = New System.Drawing.Point(0, 0)
        Me.pnlDialog.Name = "pnlDialog"
        Me.pnlDialog.Size = New System.Drawing.Size(576, 232)
        Me.pnlDialog.TabIndex = 7
        '
        'cboEdgeFillMode
        '
        Me.cboEdgeFillMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEdgeFillMode.FormattingEnabled = True
        Me.cboEdgeFillMode.Items.AddRange(New Object() {"Ignore Edges", "Outermost Color", "Reflection", "Transparency"})
        Me.cboEdgeFillMode.Location = New System.Drawing.Point(112, 104)
        Me.cboEdgeFillMode.Name = "cboEdgeFillMode"
        Me.cboEdgeFillMode.Size = New System.Drawing.Size(224, 21)
        Me.cboEdgeFillMode.TabIndex = 17
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 104)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Edge fill mode:"
        '
        'pnlPreviewBox
        '
        Me.pnlPreviewBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPreviewBox.BackgroundImage = CType(resources.GetObject("pnlPreviewBox.BackgroundImage"), System.Drawing.Image)
        Me.pnlPreviewBox.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlPreviewBox.Controls.Add(Me.picFilterPreview)
        Me.pnlPreviewBox.Controls.Add(Me.picFilterPreviewL)
        Me.pnlPreviewBox.Location = New System.Drawing.Point(361, 8)
        Me.pnlPreviewBox.Name = "pnlPreviewBox"
        Me.pnlPreviewBox.Size = New System.Drawing.Size(204, 154)
        Me.pnlPreviewBox.TabIndex = 3
        '
        'picFilterPreviewL
        '
        Me.picFilterPreviewL.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.picFilterPreviewL.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.picFilterPreviewL.Location = New System.Drawing.Point(0, 0)
        Me.picFilterPreviewL.Name = "picFilterPreviewL"
        Me.picFilterPreviewL.Size = New System.Drawing.Size(136, 128)
        Me.picFilterPreviewL.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFilterPreviewL.TabIndex = 3
        Me.picFilterPreviewL.TabStop = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(488, 8)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(78, 24)
        Me.cmdCancel.TabIndex = 10
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'pnlControls
        '
        Me.pnlControls.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlControls.Controls.Add(Me.cmdReset)
        Me.pnlControls.Controls.Add(Me.cmdOK)
        Me.pnlControls.Controls.Add(Me.cmdCancel)
        Me.pnlControls.Location = New System.Drawing.Point(0, 232)
        Me.pnlControls.Name = "pnlControls"
        Me.pnlControls.Size = New System.Drawing.Size(576, 40)
        Me.pnlControls.TabIndex = 9
        '
        'cmdReset
        '
        Me.cmdReset.Location = New System.Drawing.Point(8, 8)
        Me.cmdReset.Name = "cmdReset"
        Me.cmdReset.Size = New System.Drawing.Size(80, 24)
        Me.cmdReset.TabIndex = 8
        Me.cmdReset.Text = "&Reset"
        Me.cmdReset.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(576, 272)
        Me.Controls.Add(Me.pnlControls)
        Me.Controls.Add(Me.pnlDialog)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMain"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "extension_name"
        CType(Me.sldRadius, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFilterPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDialog.ResumeLayout(False)
        Me.pnlDialog.PerformLayout()
        Me.pnlPreviewBox.ResumeLayout(False)
        Me.pnlPreviewBox.PerformLayout()
        CType(Me.picFilterPreviewL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlControls.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkChannelAlpha As System.Windows.Forms.CheckBox
    Friend WithEvents chkChannelBlue As System.Windows.Forms.CheckBox
    Friend WithEvents lblRadius As System.Windows.Forms.Label
    Friend WithEvents chkChannelGreen As System.Windows.Forms.CheckBox
    Friend WithEvents chkChannelRed As System.Windows.Forms.CheckBox
    Friend WithEvents cmdPreview As System.Windows.Forms.Button
    Friend WithEvents sldRadius As System.Windows.Forms.TrackBar
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkAutoPreview As System.Windows.Forms.CheckBox
    Friend WithEvents chkFitToFrame As System.Windows.Forms.CheckBox
    Friend WithEvents picFilterPreview As System.Windows.Forms.PictureBox
    Friend WithEvents pnlDialog As System.Windows.Forms.Panel
    Friend WithEvents pnlPreviewBox As System.Windows.Forms.Panel
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents PopupHelpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents pnlControls As System.Windows.Forms.Panel
    Friend WithEvents cmdReset As System.Windows.Forms.Button
    Friend WithEvents picFilterPreviewL As System.Windows.Forms.PictureBox
    Friend WithEvents cboEdgeFillMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
