''' <summary>
''' Shows blur progress and offers cancellation. FormClosing refuses every close until the
''' overloaded Close sets CanClose, so the dialog cannot be dismissed from its window frame while
''' the filter runs. SetProgress enables Cancel only for values strictly between 0 and 100.
''' SetStatus keeps the label when given "%1", and changes bar visibility only for TriState.True or
''' False. Cancel sets the module-level CancelFilter flag that ApplyFilter polls after DoEvents,
''' then closes the form through the overload.
''' </summary>
Public Class frmProcessing
    Private CanClose As Boolean = False

    Private Sub frmProcessing_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = "Gaussian Blur"

        lblStatus.Text = ""

        cmdCancel.Enabled = False

        prgBar.Visible = False
    End Sub

    Private Sub frmProcessing_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If CanClose = False Then
            e.Cancel = True
        End If
    End Sub

    Public Overloads Sub Close()
        CanClose = True
        MyBase.Close()
    End Sub

    Public Sub SetProgress(ByVal Value As Integer)
        prgBar.Value = prgBar.Maximum
        prgBar.Value = Value
        prgBar.Refresh()

        If Value = 0 Or Value = 100 Then
            cmdCancel.Enabled = False
            cmdCancel.Refresh()
        ElseIf cmdCancel.Enabled = False Then
            cmdCancel.Enabled = True
            cmdCancel.Refresh()
        End If
    End Sub

    Public Sub SetStatus(ByVal Text As String, Optional ByVal ShowProgress As TriState = TriState.UseDefault)
        If Text <> "%1" Then
            lblStatus.Text = Text
            lblStatus.Refresh()
        End If

        If ShowProgress = TriState.True Then
            prgBar.Visible = True
            prgBar.Refresh()
        ElseIf ShowProgress = TriState.False Then
            prgBar.Visible = False
            Me.Refresh()
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        lblStatus.Text = "Canceling..."
        lblStatus.Refresh()

        CancelFilter = True
        Me.Close()
    End Sub
End Class
