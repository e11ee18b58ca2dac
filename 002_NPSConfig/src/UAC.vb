Imports System.Security.Principal

''' <summary>
''' Administrator rights and elevation.
''' </summary>
Module UAC
    Private Const BCM_SETSHIELD As Integer = &H160C
    Private Const AdministratorsSid As String = "S-1-5-32-544"

    Private Declare Auto Function SendMessage Lib "user32" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr

    ''' <summary>
    ''' True when this process has administrator rights.
    ''' </summary>
    Public Function IsRunAsAdmin() As Boolean
        Return New WindowsPrincipal(WindowsIdentity.GetCurrent()).IsInRole(WindowsBuiltInRole.Administrator)
    End Function

    ''' <summary>
    ''' True when the user belongs to the administrators, elevated or not: without elevation the
    ''' group is in the token for denying only.
    ''' </summary>
    Public Function IsUserInAdminGroup() As Boolean
        If IsRunAsAdmin() Then Return True
        For Each Claim As Security.Claims.Claim In WindowsIdentity.GetCurrent().Claims
            If Claim.Value = AdministratorsSid Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Relaunches this program elevated with Arguments and ends this one. When the user refuses the
    ''' elevation, this one keeps running.
    ''' </summary>
    Public Sub ElevateMe(ByVal Arguments As String)
        Dim Info As New ProcessStartInfo(Application.ExecutablePath, Arguments)
        Info.UseShellExecute = True
        Info.WorkingDirectory = Environment.CurrentDirectory
        Info.Verb = "runas"
        Try
            Process.Start(Info)
        Catch
            Exit Sub ' User refused to allow privileges elevation.
        End Try
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Marks the button with the shield of a step that needs elevation. Only Windows has the
    ''' message that draws it.
    ''' </summary>
    Public Sub SetUACShieldIcon(ByVal Button As Button)
        Button.FlatStyle = FlatStyle.System
        If Environment.OSVersion.Platform = PlatformID.Win32NT Then SendMessage(Button.Handle, BCM_SETSHIELD, IntPtr.Zero, New IntPtr(1))
    End Sub
End Module
