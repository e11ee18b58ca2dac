Option Strict On
Option Explicit On

Namespace My

    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        ''' <summary>
        ''' The main form is the launcher, or the setup wizard at PAGE when the first argument is
        ''' /install:PAGE, as UAC.ElevateMe relaunches the program.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            If Me.CommandLineArgs.Count > 0 AndAlso Me.CommandLineArgs(0).StartsWith("/install:") Then
                Global.NPSConfig.My.MyProject.Forms.frmSetupWizard.StartPage = Me.CommandLineArgs(0).Substring("/install:".Length)
                Me.MainForm = Global.NPSConfig.My.MyProject.Forms.frmSetupWizard
            Else
                Me.MainForm = Global.NPSConfig.My.MyProject.Forms.frmStart
            End If
        End Sub
    End Class
End Namespace
