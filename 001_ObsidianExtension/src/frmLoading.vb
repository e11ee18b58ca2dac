''' <summary>
''' A loading window that fills the "extension_name" placeholder in its title and label with
''' "Gaussian Blur" on load, and cancels every close attempt, the user's included, until its own
''' Close sets CanClose.
''' </summary>
Public Class frmLoading

    Private CanClose As Boolean

    Private Sub frmLoading_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = Replace(Me.Text, "extension_name", "Gaussian Blur")
        Me.lblLoading.Text = Replace(Me.lblLoading.Text, "extension_name", "Gaussian Blur")
    End Sub

    Private Sub frmLoading_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.CanClose = False Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' The flag is set before the base close so FormClosing lets this close through; a call made
    ''' through a Form-typed reference reaches the base method instead and stays cancelled.
    ''' </summary>
    Public Sub Close()
        Me.CanClose = True
        MyBase.Close()
    End Sub

End Class
