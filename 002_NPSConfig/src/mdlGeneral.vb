''' <summary>
''' The titles of the wizard's Next button.
''' </summary>
Public Enum NextAction
    [Next]
    Install
    Finish
End Enum

Module mdlGeneral
    ''' <summary>
    ''' The installer's session settings, kept in install.ini beside the program until Save.
    ''' </summary>
    Public InstallConfig As New IniFile(IO.Path.Combine(My.Application.Info.DirectoryPath, "install.ini"), True)

    ''' <summary>
    ''' The program's open forms.
    ''' </summary>
    Public HybridInstances As New List(Of Form)

    Public Sub HybridInstancingInitializeForm(ByVal Form As Form)
        HybridInstances.Add(Form)
    End Sub

    Public Sub HybridInstancingNotifyClose(ByVal Form As Form)
        HybridInstances.Remove(Form)
    End Sub

    ''' <summary>
    ''' Waits while the open forms keep painting.
    ''' </summary>
    Public Sub Wait(ByVal Milliseconds As Integer)
        Dim Watch As Stopwatch = Stopwatch.StartNew()
        Do While Watch.ElapsedMilliseconds < Milliseconds
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' Runs ngen.exe from the runtime's folder to install or uninstall the native image of
    ''' AssemblyPath, and returns its exit code: 0 is success, and a tool that cannot start fails.
    ''' </summary>
    Public Function Optimize(ByVal AssemblyPath As String, Optional ByVal Uninstall As Boolean = False) As Integer
        Dim Info As New ProcessStartInfo(IO.Path.Combine(Runtime.InteropServices.RuntimeEnvironment.GetRuntimeDirectory(), "ngen.exe"), IIf(Uninstall, "uninstall", "install") & " """ & AssemblyPath & """")
        Info.UseShellExecute = False
        Info.CreateNoWindow = True
        Try
            Using Tool As Process = Process.Start(Info)
                Do Until Tool.HasExited
                    Wait(100)
                Loop
                Return Tool.ExitCode
            End Using
        Catch ex As Exception
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Optimizes, or with Uninstall un-optimizes, every extension in the Extensions folder beside
    ''' the program, and returns one line per extension.
    ''' </summary>
    Public Function OptimizeExtensions(Optional ByVal Uninstall As Boolean = False) As String
        Dim Result As String = ""
        Dim Folder As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "Extensions")
        If Not IO.Directory.Exists(Folder) Then Return Result
        For Each Extension As String In IO.Directory.GetFiles(Folder, "*.exe")
            Dim Success As Boolean = (Optimize(Extension, Uninstall) = 0)
            Result = Result & IIf(Uninstall, "Un-optimization of ", "Optimization of ") & IO.Path.GetFileName(Extension) & IIf(Success, " succeeded", " failed") & vbCrLf
        Next
        Return Result
    End Function
End Module
