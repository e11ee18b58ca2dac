Imports System.Drawing.Drawing2D

Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = "About " & "Gaussian Blur"
        Me.lblExtensionName.Text = "Gaussian Blur"
        Me.lblExtensionCopyright.Text = My.Application.Info.Copyright
        Me.lblExtensionVersion.Text = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build
        Me.pnlControls.BackColor = WindowBase
    End Sub

    Private Sub pnlDialog_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlDialog.Paint
        ' The gradient is painted before the border line so the line stays on top. Drawing it
        ' afterwards would cover the line.
        DrawPanelGradient(Me.pnlDialog, e.Graphics, LinearGradientMode.Vertical)
        ' Height - 1 is the last visible pixel row; a line at Height would fall outside the panel.
        Using BorderPen As New Pen(PanelBorder)
            e.Graphics.DrawLine(BorderPen, 0, Me.pnlDialog.Height - 1, Me.pnlDialog.Width, Me.pnlDialog.Height - 1)
        End Using
    End Sub

End Class
