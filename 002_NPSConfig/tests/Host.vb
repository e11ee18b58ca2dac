<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program as its start joins the forms, and answers the windows that it opens.
''' </summary>
Module Host
    ''' <summary>
    ''' The folder of the program, which holds the stand-in editor NPS.exe.
    ''' </summary>
    Public ReadOnly ProgramFolder As String = Path.GetDirectoryName(GetType(NPSConfig.frmStart).Assembly.Location)

    Public Function NewFolder() As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Folder)
        Return Folder
    End Function

    ''' <summary>
    ''' Runs the program with Args from the program's folder. While its windows run, every visible
    ''' form is handed to Answer until Answer returns True for it. Message boxes that Answer leaves
    ''' are answered Yes; returns their titles.
    ''' </summary>
    Public Function RunProgram(ByVal Answer As Func(Of Form, Boolean), ByVal ParamArray Args() As String) As List(Of String)
        Dim Messages As New List(Of String)
        Dim Answered As New HashSet(Of Form)
        Dim Ticker As New Timer With {.Interval = 100}
        AddHandler Ticker.Tick, Sub()
                                    For Each Window As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        If Not Window.Visible OrElse Not Answered.Add(Window) Then Continue For
                                        If Answer IsNot Nothing AndAlso Answer(Window) Then Continue For
                                        If Window.GetType().Name.Contains("MessageBox") Then
                                            Messages.Add(Window.Text)
                                            Window.DialogResult = DialogResult.Yes
                                        Else
                                            Answered.Remove(Window)
                                        End If
                                    Next
                                End Sub
        Environment.CurrentDirectory = ProgramFolder
        Ticker.Start()
        Try
            Call New NPSConfig.My.MyApplication().Run(Args)
        Finally
            Ticker.Dispose()
        End Try
        Return Messages
    End Function

    ''' <summary>
    ''' Makes the Extensions folder beside the program, holding Blur.exe, a copy of the stand-in
    ''' editor.
    ''' </summary>
    Public Function NewExtensions() As String
        Dim Extensions As String = Path.Combine(ProgramFolder, "Extensions")
        Directory.CreateDirectory(Extensions)
        File.Copy(Path.Combine(ProgramFolder, "NPS.exe"), Path.Combine(Extensions, "Blur.exe"), True)
        Return Extensions
    End Function

    ''' <summary>
    ''' Waits until the stand-in editor has written its log, and returns its lines.
    ''' </summary>
    Public Function WaitForLog(ByVal Folder As String) As String()
        Dim Log As String = Path.Combine(Folder, "NPS.log")
        Dim Waited As Stopwatch = Stopwatch.StartNew()
        Do Until (File.Exists(Log) AndAlso File.ReadAllText(Log).EndsWith(Environment.NewLine)) OrElse Waited.ElapsedMilliseconds > 20000
            Threading.Thread.Sleep(100)
        Loop
        Return File.ReadAllLines(Log)
    End Function

    ''' <summary>
    ''' Clicks Button after this tick, since no tick comes while one runs.
    ''' </summary>
    Public Sub ClickLater(ByVal Button As Button)
        Button.BeginInvoke(New MethodInvoker(AddressOf Button.PerformClick))
    End Sub
End Module
