''' <summary>
''' Stand-in for the image editor, NPS.exe, which is not here: it appends the command line it got as
''' one line to NPS.log beside itself and exits 0.
''' </summary>
Module NPS
    Sub Main()
        Dim Folder As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
        System.IO.File.AppendAllText(System.IO.Path.Combine(Folder, "NPS.log"), Microsoft.VisualBasic.Command() & System.Environment.NewLine)
    End Sub
End Module
