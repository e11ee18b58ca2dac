' Splash window with two status lines that startup code updates while it runs. UpdateProgressLarge
' sets the main line and clears the second unless asked to keep it. Load and close hand the form
' to the HybridInstancing helpers. The mouse handlers let the user drag the window, and the close
' button ends the program.
Option Explicit On
Imports VB = Microsoft.VisualBasic

Public Class frmSplash
    Dim CurProgress As Integer
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            'Need the following for Win XP box shadow
            If Environment.OSVersion.Version.Major > 5 Or _
                (Environment.OSVersion.Version.Major = 5 And _
                Environment.OSVersion.Version.Minor >= 1) Then
                ' Version 5.0 fails both tests and keeps the base params. Versions 5.1 and 6.x add
                ' the drop-shadow class style.
                Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
                cp.ClassStyle = cp.ClassStyle Or &H20000
                Return cp
            Else
                Return MyBase.CreateParams
            End If
        End Get
    End Property
    Public Sub UpdateProgressLarge(ByVal Text As String, Optional ByVal Preserve As Boolean = False)
        ' A new main step normally starts with an empty detail line. Preserve keeps the old detail
        ' text.
        If Preserve = False Then UpdateProgressSmall("")
        lblLoading1.Text = Text
        ' Refresh paints the label now rather than waiting for the message loop.
        lblLoading1.Refresh()
    End Sub
    Public Sub UpdateProgressSmall(ByVal Text As String)
        lblLoading2.Text = Text
        lblLoading2.Refresh()
    End Sub


    Private Sub frmSplash_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        HybridInstancingNotifyClose(Me)
    End Sub

    Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        HybridInstancingInitializeForm(Me)
        Me.Visible = True
        Me.Refresh()
    End Sub

    Public Sub InitDone()
        ' This only hides the form, so FormClosed and its HybridInstancing notification do not run
        ' here.
        Me.Visible = False
    End Sub

    Private Sub tmrAnimation_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CurProgress += 1
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    Private Sub lblLoading1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Dim IsMoving As Boolean = False
    Dim RelX As Integer
    Dim RelY As Integer
    ''' <summary>
    ''' e.X and e.Y are relative to the control that was pressed, and they are kept as the grab
    ''' offset.
    ''' </summary>
    Private Sub frmSplash_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown, lblLoading1.MouseDown, lblVersion.MouseDown, lblRelease.MouseDown, lblLoading2.MouseDown
        IsMoving = True
        RelX = e.X
        RelY = e.Y
    End Sub
    Private Sub frmSplash_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove, lblLoading1.MouseMove, lblVersion.MouseMove, lblRelease.MouseMove, lblLoading2.MouseMove
        If IsMoving = True Then
            ' If the press was at X=10 and the pointer is now at X=25, Left grows by 15.
            Me.Left = Me.Left + e.X - RelX
            Me.Top = Me.Top + e.Y - RelY
        End If
    End Sub
    Private Sub frmSplash_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp, lblLoading1.MouseUp, lblVersion.MouseUp, lblRelease.MouseUp, lblLoading2.MouseUp
        IsMoving = False
    End Sub

    ''' <summary>
    ''' End stops the process at once, without raising form closing events.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        End
    End Sub
End Class
