Imports System.Collections.ObjectModel
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Plays the host's part: writes the configuration and the image into a new folder, starts Sub
''' Main with the host's command line and answers the windows that Main opens.
''' </summary>
Module Host
    ''' <summary>
    ''' Writes a 300 by 200 image, red on the left half and blue on the right, and a configuration
    ''' that names it; Lines follow the [Initialization] keys Image and ReturnFilename.
    ''' </summary>
    Public Function NewConfig(ByVal ParamArray Lines() As String) As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Folder)
        Using Picture As New Bitmap(300, 200)
            Using g As Graphics = Graphics.FromImage(Picture)
                g.Clear(Color.Red)
                g.FillRectangle(Brushes.Blue, 150, 0, 150, 200)
            End Using
            Picture.Save(Path.Combine(Folder, "image.png"), Imaging.ImageFormat.Png)
        End Using
        Dim Config As String = Path.Combine(Folder, "config.ini")
        File.WriteAllLines(Config, {"[Initialization]", "Image=" & Path.Combine(Folder, "image.png"), "ReturnFilename=" & Path.Combine(Folder, "return.png")}.Concat(Lines))
        Return Config
    End Function

    Public Function ReturnImage(ByVal Config As String) As Bitmap
        Using Stream As New FileStream(Path.Combine(Path.GetDirectoryName(Config), "return.png"), FileMode.Open)
            Return New Bitmap(Stream)
        End Using
    End Function

    ''' <summary>
    ''' Runs Sub Main with Args as its command line. While Main's windows run, every visible form is
    ''' handed to Answer until Answer returns True for it. Returns the titles of the message boxes,
    ''' which are closed.
    ''' </summary>
    Public Function RunMain(ByVal Answer As Func(Of Form, Boolean), ByVal ParamArray Args() As String) As List(Of String)
        Dim Messages As New List(Of String)
        GetType(ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(ObsidianExtension.My.MyProject.Application, New ReadOnlyCollection(Of String)(Args))
        Dim Answered As New HashSet(Of Form)
        Dim Ticker As New Timer With {.Interval = 100}
        AddHandler Ticker.Tick, Sub()
                                    For Each Window As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        If Not Window.Visible OrElse Not Answered.Add(Window) Then Continue For
                                        If Window.GetType().Name.Contains("MessageBox") Then
                                            Messages.Add(Window.Text)
                                            Window.Close()
                                        ElseIf Answer Is Nothing OrElse Not Answer(Window) Then
                                            Answered.Remove(Window)
                                        End If
                                    Next
                                End Sub
        Ticker.Start()
        Try
            mdlGeneral.Main()
        Finally
            Ticker.Dispose()
            ' A closed dialog is only hidden; the next run starts with new forms, as a new process does.
            With ObsidianExtension.My.MyProject.Forms
                .frmMain = Nothing
                .frmProcessing = Nothing
                .frmAbout = Nothing
            End With
        End Try
        Return Messages
    End Function
End Module
