Imports ObsidianExtension

''' <summary>
''' The rules that the jobs rest on.
''' </summary>
Public Class RuleTests
    ''' <summary>
    ''' With no lines no file is written, so the path names a file that does not exist, for the
    ''' missing-file cases.
    ''' </summary>
    Private Shared Function TempFile(ByVal ParamArray Lines() As String) As String
        Dim Name As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        If Lines.Length > 0 Then File.WriteAllLines(Name, Lines)
        Return Name
    End Function

    <Fact>
    Public Sub IniFileReadsAsTheProfileFunctionsDo()
        ' The commented Image line comes before any section and must not be found; section and key
        ' case differ from the lookups, and the value has spaces and quotes around it.
        Dim Ini As New IniFile(TempFile("; Image=commented.png", "[initialization]", " image = ""C:\a b.png"" ", "Count=12abc", "Flag=maybe", "[Other]", "Flag=no"))

        Assert.Equal("C:\a b.png", Ini.GetString("Initialization", "IMAGE", ""))
        Assert.Equal("default", Ini.GetString("Initialization", "Missing", "default"))
        Assert.Equal("default", Ini.GetString("Missing", "Image", "default"))
        ' Val reads the leading 12 of "12abc".
        Assert.Equal(12, Ini.GetInteger("Initialization", "Count", 0))
        ' The default "2" is a String passed for an Integer parameter and converted.
        Assert.Equal(2, Ini.GetInteger("Initialization", "Missing", "2"))
        ' "maybe" reads as True while the [Other] section's "no" reads as False, so each Flag is
        ' found only in its own section.
        Assert.True(Ini.GetBoolean("Initialization", "Flag", "False"))
        Assert.False(Ini.GetBoolean("Other", "Flag", True))
        ' A missing key gives the default True, passed as a Boolean for a String parameter.
        Assert.True(Ini.GetBoolean("Other", "Missing", True))
        Assert.Equal("default", New IniFile(TempFile()).GetString("Initialization", "Image", "default"))
    End Sub

    <Fact>
    Public Sub IniFileWritesAtOnceKeepingEveryOtherLine()
        ' A blank line ends [Return], and no [Initialization] section exists yet.
        Dim Name As String = TempFile("; host file", "[Return]", "DialogResult=Cancel", "", "[Settings]", "BlurRadius=2")
        Dim Ini As New IniFile(Name)

        ' The existing line is replaced, with the key spelt as the call gives it.
        Ini.WriteString("return", "dialogresult", "OK")
        ' ErrorCode goes after DialogResult, the section's last non-blank line, so the blank line
        ' stays before [Settings]; the Integer 53 becomes "53".
        Ini.WriteString("Return", "ErrorCode", 53)
        ' A missing section is appended at the end, header first.
        Ini.WriteString("Initialization", "Image", "")

        Assert.Equal({"; host file", "[Return]", "dialogresult=OK", "ErrorCode=53", "", "[Settings]", "BlurRadius=2", "[Initialization]", "Image="}, File.ReadAllLines(Name))
        Dim Missing As String = TempFile()
        ' WriteString on a file that does not exist creates it.
        Call New IniFile(Missing).WriteString("Return", "SetUndo", "True")
        Assert.Equal("True", New IniFile(Missing).GetString("Return", "SetUndo", ""))
    End Sub

    ''' <summary>
    ''' Every row of a 5 by 5 image is red 200, 0, 0, 0, 0; at radius 2 the weights are 1 at the
    ''' centre, e^(-pi/4) one pixel away and e^-pi two away.
    ''' </summary>
    Private Shared Function Blur(ByVal Mode As Integer, Optional ByVal Red As Boolean = True) As Bitmap
        Dim Picture As New Bitmap(5, 5)
        For y As Integer = 0 To 4
            For x As Integer = 0 To 4
                Picture.SetPixel(x, y, Color.FromArgb(255, If(x = 0, 200, 0), 0, 0))
            Next
        Next
        ' ApplyFilter is given only the picture; the radius, mode and channels that vary between
        ' calls are set on the default frmMain first.
        Dim Dialog As frmMain = ObsidianExtension.My.MyProject.Forms.frmMain
        Dialog.sldRadius.Value = 2
        Dialog.cboEdgeFillMode.SelectedIndex = Mode
        Dialog.chkChannelRed.Checked = Red
        Dialog.chkChannelGreen.Checked = True
        Dialog.chkChannelBlue.Checked = True
        Dialog.chkChannelAlpha.Checked = True
        ApplyFilter(Picture)
        ' Dropping the default instance makes the next call start from a new form.
        ObsidianExtension.My.MyProject.Forms.frmMain = Nothing
        Return Picture
    End Function

    <Fact>
    Public Sub ApplyFilterFillsTheEdgesByItsMode()
        ' Ignore drops the samples outside: 200 / (1 + 0.456 + 0.043).
        Assert.Equal(133, CInt(Blur(0).GetPixel(0, 2).R))
        ' Outermost colour repeats the edge pixel: 200 * 1.499 / 1.998.
        Assert.Equal(150, CInt(Blur(1).GetPixel(0, 2).R))
        ' Reflection mirrors the zeros beside it: 200 / 1.998.
        Assert.Equal(100, CInt(Blur(2).GetPixel(0, 2).R))
        ' Transparency fades the alpha at the edges only.
        Dim Faded As Bitmap = Blur(3)
        Assert.Equal(255, CInt(Faded.GetPixel(2, 2).A))
        Assert.InRange(CInt(Faded.GetPixel(0, 2).A), 150, 200)
        ' The corner pixel lies at two edges, so it fades more than the middle of the left edge.
        Assert.InRange(CInt(Faded.GetPixel(0, 0).A), 1, CInt(Faded.GetPixel(0, 2).A) - 1)
    End Sub

    <Fact>
    Public Sub ApplyFilterLeavesUncheckedChannels()
        ' With red unchecked, column 0 keeps its 200 and column 1 keeps its 0, both of which a red
        ' blur would change.
        Dim Picture As Bitmap = Blur(0, Red:=False)
        Assert.Equal(200, CInt(Picture.GetPixel(0, 2).R))
        Assert.Equal(0, CInt(Picture.GetPixel(1, 2).R))
    End Sub

    ''' <summary>
    ''' A drag moves the 300 by 200 image's full-size picture in the smaller preview no further than
    ''' its edges, and mouse up previews the region it shows.
    ''' </summary>
    <Fact>
    Public Sub DraggingThePreviewStaysInsideTheImage()
        Dim Start, Right, Left As Point
        Dim Box As Size
        Dim OverlayWhileDragging As Boolean = True, OverlayAfter As Boolean
        Dim Before, After As Color

        RunMain(Function(Window)
                    Dim Dialog As frmMain = TryCast(Window, frmMain)
                    If Dialog Is Nothing Then Return False
                    ' Drag calls Control's protected OnMouseDown, OnMouseMove or OnMouseUp on the
                    ' overlay picture by reflection, always at height 50.
                    Dim Drag = Sub(Action As String, x As Integer) GetType(Control).GetMethod("OnMouse" & Action, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Dialog.picFilterPreview, {New MouseEventArgs(MouseButtons.Left, 1, x, 50, 0)})
                    Dialog.chkAutoPreview.Checked = True
                    Box = Dialog.pnlPreviewBox.ClientSize
                    Start = Dialog.picFilterPreviewL.Location
                    ' This preview pixel shows the image's x 134, red, until the drag.
                    Before = CType(Dialog.picFilterPreview.Image, Bitmap).GetPixel(134 + Start.X, 10)
                    Drag("Down", 100)
                    OverlayWhileDragging = Dialog.picFilterPreview.Visible
                    ' Moving 80 to the right would push the picture past Left 0, so it stops
                    ' there.
                    Drag("Move", 180)
                    Right = Dialog.picFilterPreviewL.Location
                    ' A move far to the left stops where the 300-wide picture's right edge meets
                    ' the box, at Left Box.Width - 300.
                    Drag("Move", -400)
                    Left = Dialog.picFilterPreviewL.Location
                    Drag("Up", -400)
                    OverlayAfter = Dialog.picFilterPreview.Visible
                    ' After mouse up the same pixel shows image x 134 + Start.X - (Box.Width -
                    ' 300), further right by the distance dragged, where blue is expected.
                    After = CType(Dialog.picFilterPreview.Image, Bitmap).GetPixel(134 + Start.X, 10)
                    Dialog.cmdCancel.PerformClick()
                    Return True
                End Function, "0", NewConfig())

        Assert.False(OverlayWhileDragging)
        Assert.Equal(New Point(0, Start.Y), Right)
        Assert.Equal(New Point(Box.Width - 300, Start.Y), Left)
        Assert.True(OverlayAfter)
        Assert.Equal(Color.Red.ToArgb(), Before.ToArgb())
        Assert.Equal(Color.Blue.ToArgb(), After.ToArgb())
    End Sub

    <Fact>
    Public Sub GetThumbnailKeepsTheAspectRatio()
        ' The longer side is set to its bound: 800 by 600 into 200 by 200 gives 200 by 150.
        Assert.Equal(New Size(200, 150), GetThumbnail(New Bitmap(800, 600), 200, 200).Size)
        Assert.Equal(New Size(150, 200), GetThumbnail(New Bitmap(600, 800), 200, 200).Size)
        ' A smaller image is enlarged: 40 by 30 fills 200 by 150, the same 4:3 ratio.
        Assert.Equal(New Size(200, 150), GetThumbnail(New Bitmap(40, 30), 200, 150).Size)
    End Sub

    <Fact>
    Public Sub NormalizeMapsOneRangeOntoAnother()
        ' Read as value, old maximum, new maximum, old minimum and new minimum, both values sit at
        ' the midpoint: 150 between 100 and 200 gives 50 between 0 and 100, and 5 between 0 and 10
        ' gives 155 between 55 and 255.
        Assert.Equal(50.0, Normalize(150, 200, 100, 100, 0))
        Assert.Equal(155.0, Normalize(5, 10, 255, 0, 55))
    End Sub

    <Fact>
    Public Sub ResolveARGBFromStringReadsFourOrThreeNumbers()
        ' Four numbers are alpha, red, green and blue; three give an opaque colour; text that
        ' holds no numbers gives the fallback.
        Assert.Equal(Color.FromArgb(128, 255, 0, 0), ResolveARGBFromString("128 255 0 0", Color.Empty))
        Assert.Equal(Color.FromArgb(255, 0, 0), ResolveARGBFromString("255 0 0", Color.Empty))
        Assert.Equal(Color.Green, ResolveARGBFromString("red", Color.Green))
    End Sub
End Class
