Imports ObsidianExtension

''' <summary>
''' One test a job, each through Sub Main as the host starts it.
''' </summary>
Public Class JobTests
    ''' <summary>
    ''' Runs Main with handle "0" and a configuration whose [Settings] section sets the radius, the
    ''' edge mode and the blue channel, then reads the open dialog once and cancels it.
    ''' </summary>
    <Fact>
    Public Sub DialogShowsTheImageWithItsSavedSettings()
        Dim Config As String = NewConfig("[Settings]", "BlurRadius=6", "EdgeFillMode=2", "Channels.Blue=False")
        Dim Dialog As frmMain = Nothing
        Dim LeftOfEdge, RightOfEdge, Preview As Color
        Dim FitSize As Size

        ' The answer function returns False for any window that isn't frmMain, so RunMain offers
        ' it again at a later tick; once it returns True, that dialog is not offered again.
        RunMain(Function(Window)
                    Dialog = TryCast(Window, frmMain)
                    If Dialog Is Nothing Then Return False
                    ' Pixel for pixel, the thumbnail is the image part under the centred panel.
                    Dim Offset As Integer = -Dialog.picFilterPreviewL.Left
                    ' Offset is minus the preview picture's Left, so image column 149, the last
                    ' red one, is thumbnail x 149 - Offset: a picture at Left -20 gives Offset 20,
                    ' thumbnail x 129 for red and 130 for column 150, the first blue one.
                    LeftOfEdge = CurThumbnail.GetPixel(149 - Offset, 0)
                    RightOfEdge = CurThumbnail.GetPixel(150 - Offset, 0)
                    Preview = CType(Dialog.picFilterPreview.Image, Bitmap).GetPixel(149 - Offset, 10)
                    ' Fitting to the frame replaces the thumbnail, so its size is read after the
                    ' check and before Cancel closes the dialog.
                    Dialog.chkFitToFrame.Checked = True
                    FitSize = CurThumbnail.Size
                    Dialog.cmdCancel.PerformClick()
                    Return True
                End Function, "0", Config)

        ' The three saved settings reach the controls, and red, which the configuration leaves
        ' out, stays checked.
        Assert.Equal(6, Dialog.sldRadius.Value)
        Assert.Equal(2, Dialog.cboEdgeFillMode.SelectedIndex)
        Assert.False(Dialog.chkChannelBlue.Checked)
        Assert.True(Dialog.chkChannelRed.Checked)
        Assert.Equal(Color.Red.ToArgb(), LeftOfEdge.ToArgb())
        Assert.Equal(Color.Blue.ToArgb(), RightOfEdge.ToArgb())
        ' The preview is blurred in red and green only.
        Assert.InRange(CInt(Preview.R), 1, 254)
        ' Column 149 starts with blue 0 and the blue channel is off, so the blur leaves that 0
        ' while red mixes with the blue half's zero red.
        Assert.Equal(0, CInt(Preview.B))
        ' The image is 300 by 200, so fitting keeps width over height at 1.5: a client width of
        ' 270 gives 270 by 180, with CInt rounding any fraction.
        Assert.Equal(New Size(Dialog.pnlPreviewBox.ClientSize.Width, CInt(Dialog.pnlPreviewBox.ClientSize.Width / 1.5)), FitSize)
    End Sub

    ''' <summary>
    ''' Drives the preview controls over two visits to the dialog: the first sets up a preview that
    ''' fails, the second checks radius, channel, edge mode and Reset.
    ''' </summary>
    <Fact>
    Public Sub PreviewControlsRedrawThePreview()
        Dim Unblurred, Blurred, BlueOff As Color
        Dim Dialog As frmMain = Nothing

        Dim Messages As List(Of String) = RunMain(Function(Window)
                                                      Dialog = TryCast(Window, frmMain)
                                                      ' The title is back once a failing preview's message is closed.
                                                      If Dialog Is Nothing OrElse Dialog.Text <> "Gaussian Blur" Then Return False
                                                      ' The preview's origin is at the picture's Left, so
                                                      ' x is the preview pixel of image column 149, beside
                                                      ' the blue half.
                                                      Dim x As Integer = 149 + Dialog.picFilterPreviewL.Left
                                                      ' Auto preview is unchecked only on the first visit,
                                                      ' so this branch runs once, and checking it makes
                                                      ' each later control change redraw the preview at
                                                      ' once.
                                                      If Not Dialog.chkAutoPreview.Checked Then
                                                          Dialog.chkAutoPreview.Checked = True
                                                          ' Radius 0 leaves the pixel as it is in the image,
                                                          ' pure red.
                                                          Dialog.sldRadius.Value = 0
                                                          Unblurred = CType(Dialog.picFilterPreview.Image, Bitmap).GetPixel(x, 10)
                                                          ' A reflected edge wider than the preview fails with a message, which is answered
                                                          ' after this tick; the previews after it still run.
                                                          Dialog.cboEdgeFillMode.SelectedIndex = 2
                                                          ' BeginInvoke runs the radius change after this tick
                                                          ' returns, so the failing preview's message box is
                                                          ' closed by a later tick instead of blocking this
                                                          ' one.
                                                          Dialog.BeginInvoke(New MethodInvoker(Sub() Dialog.sldRadius.Value = 255))
                                                          ' False puts the dialog back to be offered again;
                                                          ' the title check above keeps the second visit
                                                          ' waiting until the message is closed.
                                                          Return False
                                                      End If
                                                      ' With mode 0 and radius 20, column 149 takes in
                                                      ' blue from the right half, which the blue check
                                                      ' after the run relies on.
                                                      Dialog.cboEdgeFillMode.SelectedIndex = 0
                                                      Dialog.sldRadius.Value = 20
                                                      Blurred = CType(Dialog.picFilterPreview.Image, Bitmap).GetPixel(x, 10)
                                                      Dialog.chkChannelBlue.Checked = False
                                                      BlueOff = CType(Dialog.picFilterPreview.Image, Bitmap).GetPixel(x, 10)
                                                      ' Mode 3 is set only so that Reset has a changed
                                                      ' edge mode to undo.
                                                      Dialog.cboEdgeFillMode.SelectedIndex = 3
                                                      Dialog.cmdReset.PerformClick()
                                                      Dialog.cmdCancel.PerformClick()
                                                      Return True
                                                  End Function, "0", NewConfig())

        ' Only the reflected preview at radius 255 fails, so exactly one message box is closed.
        Assert.Single(Messages)
        Assert.Equal(Color.Red.ToArgb(), Unblurred.ToArgb())
        Assert.InRange(CInt(Blurred.B), 1, 254)
        Assert.Equal(0, CInt(BlueOff.B))
        Assert.Equal(Blurred.R, BlueOff.R)
        ' Reset brings back radius 2, mode 0 and blue checked, after the second visit had set 20,
        ' 3 and blue off.
        Assert.Equal(2, Dialog.sldRadius.Value)
        Assert.Equal(0, Dialog.cboEdgeFillMode.SelectedIndex)
        Assert.True(Dialog.chkChannelBlue.Checked)
    End Sub

    ''' <summary>
    ''' OK with radius 5 and green off writes the blurred image to ReturnFilename, and both the
    ''' return keys and the changed settings to the configuration.
    ''' </summary>
    <Fact>
    Public Sub OkSavesTheBlurredImageAndTheSettings()
        Dim Config As String = NewConfig()

        RunMain(Function(Window)
                    Dim Dialog As frmMain = TryCast(Window, frmMain)
                    If Dialog Is Nothing Then Return False
                    Dialog.sldRadius.Value = 5
                    Dialog.chkChannelGreen.Checked = False
                    Dialog.cmdOK.PerformClick()
                    Return True
                End Function, "0", Config)

        Using Result As Bitmap = ReturnImage(Config)
            ' Column 149 borders the blue half, so its blue lies strictly between 0 and 255;
            ' column 10 is far enough from the blue half to stay pure red.
            Assert.InRange(CInt(Result.GetPixel(149, 100).B), 1, 254)
            Assert.Equal(Color.Red.ToArgb(), Result.GetPixel(10, 100).ToArgb())
        End Using
        Dim Ini As New IniFile(Config)
        ' A new IniFile rereads the file, so these values are what Main wrote to disk.
        Assert.Equal("OK", Ini.GetString("Return", "DialogResult", ""))
        Assert.Equal(Path.Combine(Path.GetDirectoryName(Config), "return.png"), Ini.GetString("Return", "Image", ""))
        Assert.Equal("True", Ini.GetString("Return", "SetUndo", ""))
        Assert.Equal("5", Ini.GetString("Settings", "BlurRadius", ""))
        Assert.Equal("False", Ini.GetString("Settings", "Channels.Green", ""))
    End Sub

    ''' <summary>
    ''' Cancel is reached two ways, from the dialog and from the progress window during a blur, and
    ''' both must leave the same return keys.
    ''' </summary>
    <Fact>
    Public Sub CancelWritesEveryReturnKeyAndKeepsTheSettings()
        ' The [Return] keys written ahead of the run must be replaced by Cancel's values.
        Dim FromDialog As String = NewConfig("[Return]", "ErrorCode=75", "Image=old.png")
        RunMain(Function(Window)
                    Dim Dialog As frmMain = TryCast(Window, frmMain)
                    If Dialog Is Nothing Then Return False
                    ' The radius changed in the dialog must not reach [Settings] on Cancel, which
                    ' the check after the loop confirms.
                    Dialog.sldRadius.Value = 9
                    Dialog.cmdCancel.PerformClick()
                    Return True
                End Function, "0", FromDialog)

        ' A large radius keeps the blur running until Cancel is enabled in the progress window. OK
        ' is clicked after this tick, since no tick comes while one runs.
        Dim WhileBlurring As String = NewConfig("[Settings]", "BlurRadius=200")
        Dim Progress As frmProcessing = Nothing
        RunMain(Function(Window)
                    If TypeOf Window Is frmMain Then
                        ' Clicking OK here would run the blur inside this tick; BeginInvoke lets
                        ' the tick return so later ticks can reach the progress window.
                        Window.BeginInvoke(New MethodInvoker(AddressOf CType(Window, frmMain).cmdOK.PerformClick))
                        Return True
                    End If
                    ' Until the progress window's cmdCancel is enabled, False offers the window
                    ' again at the next tick.
                    If Not TypeOf Window Is frmProcessing OrElse Not CType(Window, frmProcessing).cmdCancel.Enabled Then Return False
                    Progress = Window
                    Progress.cmdCancel.PerformClick()
                    Return True
                End Function, "0", WhileBlurring)

        Assert.NotNull(Progress)
        ' The canceled blur leaves the image unlocked and unchanged.
        Assert.Equal(Color.Red.ToArgb(), MainBitmap.GetPixel(0, 0).ToArgb())
        Assert.False(File.Exists(Path.Combine(Path.GetDirectoryName(WhileBlurring), "return.png")))
        ' Both configurations are checked with the same expected values.
        For Each Config As String In {FromDialog, WhileBlurring}
            Dim Ini As New IniFile(Config)
            Assert.Equal("Cancel", Ini.GetString("Return", "DialogResult", ""))
            Assert.Equal("False", Ini.GetString("Return", "SetUndo", ""))
            ' The defaults "x" show that Image and ErrorDescription are written as empty keys, not
            ' left out.
            Assert.Equal("", Ini.GetString("Return", "Image", "x"))
            ' The ErrorCode of 75 written ahead is overwritten with 0.
            Assert.Equal("0", Ini.GetString("Return", "ErrorCode", ""))
            Assert.Equal("", Ini.GetString("Return", "ErrorDescription", "x"))
        Next
        Assert.Equal("none", New IniFile(FromDialog).GetString("Settings", "BlurRadius", "none"))
        ' The blur canceled mid-run keeps the radius of 200 the configuration started with.
        Assert.Equal("200", New IniFile(WhileBlurring).GetString("Settings", "BlurRadius", ""))
    End Sub

    <Fact>
    Public Sub SilentModeProcessesWithTheSavedSettingsAndNoWindow()
        ' SilentMode=True comes before [Settings], so it is an [Initialization] key.
        Dim Config As String = NewConfig("SilentMode=True", "[Settings]", "BlurRadius=4", "Channels.Red=False")
        Dim Shown As New List(Of Form)

        RunMain(Function(Window)
                    Shown.Add(Window)
                    Return True
                End Function, "0", Config)

        ' No window is ever offered to the answer function.
        Assert.Empty(Shown)
        Using Result As Bitmap = ReturnImage(Config)
            Dim Edge As Color = Result.GetPixel(149, 100)
            ' Red is unchecked, so column 149 keeps full red while blue mixes in from the right
            ' half.
            Assert.Equal(255, CInt(Edge.R))
            Assert.InRange(CInt(Edge.B), 1, 254)
        End Using
        Assert.Equal("OK", New IniFile(Config).GetString("Return", "DialogResult", ""))
    End Sub

    <Fact>
    Public Sub AboutBoxOpensBothWays()
        Dim Titles As New List(Of String)
        Dim Config As String = NewConfig("AboutBox=True")
        ' Closes whatever window it is offered and records its title, so each run ends after the
        ' about box.
        Dim CloseAbout As Func(Of Form, Boolean) = Function(Window)
                                                      Titles.Add(Window.Text)
                                                      Window.Close()
                                                      Return True
                                                  End Function

        ' "/ABOUT" in place of the configuration path, and AboutBox=True inside a configuration,
        ' both show the same box.
        RunMain(CloseAbout, "0", "/ABOUT")
        RunMain(CloseAbout, "0", Config)

        Assert.Equal({"About Gaussian Blur", "About Gaussian Blur"}, Titles)
        ' Showing the about box from a configuration writes no [Return] section to it.
        Assert.DoesNotContain("[Return]", File.ReadAllText(Config))
    End Sub

    <Fact>
    Public Sub ColourSchemePaintsThePanels()
        ' The scheme file's path is stored in the configuration first, and the next line writes
        ' the scheme to the path read back from it.
        Dim Config As String = NewConfig("ColorScheme=" & Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()))
        ' The three gradient keys are equal, so any point of the painted panel gives 10, 20, 30;
        ' WindowBase has four numbers, alpha first.
        File.WriteAllLines(New IniFile(Config).GetString("Initialization", "ColorScheme", ""), {"[ColorTable]", "PanelGradientBegin=10 20 30", "PanelGradientMiddle=10 20 30", "PanelGradientEnd=10 20 30", "WindowBase=255 40 50 60"})
        Dim Controls As Color
        Dim Painted As Color

        RunMain(Function(Window)
                    Dim Dialog As frmMain = TryCast(Window, frmMain)
                    If Dialog Is Nothing Then Return False
                    Controls = Dialog.pnlControls.BackColor
                    Using Picture As New Bitmap(Dialog.pnlDialog.Width, Dialog.pnlDialog.Height)
                        Dialog.pnlDialog.DrawToBitmap(Picture, New Rectangle(Point.Empty, Picture.Size))
                        Painted = Picture.GetPixel(2, 2)
                    End Using
                    Dialog.cmdCancel.PerformClick()
                    Return True
                End Function, "0", Config)

        Assert.Equal(Color.FromArgb(40, 50, 60).ToArgb(), Controls.ToArgb())
        Assert.Equal(Color.FromArgb(10, 20, 30).ToArgb(), Painted.ToArgb())
    End Sub

    <Fact>
    Public Sub ErrorsAreReportedToTheHost()
        ' A wrong argument count or handle ends quietly.
        Assert.Empty(RunMain(Nothing, "0"))
        ' A handle that is not a number ends as the wrong argument count does, with no message.
        Assert.Empty(RunMain(Nothing, "handle", NewConfig()))

        ' A missing configuration gives its message and nothing else.
        Assert.Equal({"Gaussian Blur"}, RunMain(Nothing, "0", "/nonexistent/config.ini"))

        Dim MissingImage As String = NewConfig()
        ' Deletes the image file that the configuration names.
        File.Delete(New IniFile(MissingImage).GetString("Initialization", "Image", ""))
        Assert.Single(RunMain(Nothing, "0", MissingImage))

        Dim Undecodable As String = NewConfig()
        File.WriteAllText(New IniFile(Undecodable).GetString("Initialization", "Image", ""), "not an image")
        Assert.Single(RunMain(Nothing, "0", Undecodable))

        Dim Unsaveable As String = NewConfig("SilentMode=True")
        ' Without HoldWrites this write reaches the file at once, before Main reads it.
        Call New IniFile(Unsaveable).WriteString("Initialization", "ReturnFilename", "/nonexistent/return.png")
        Assert.Single(RunMain(Nothing, "0", Unsaveable))

        ' A reflected edge needs a radius below the image size, so this blur throws.
        Dim Failing As String = NewConfig("SilentMode=True", "[Settings]", "BlurRadius=250", "EdgeFillMode=2")
        Assert.Single(RunMain(Nothing, "0", Failing))

        ' Each failure writes its own ErrorCode and a non-empty description, and leaves
        ' DialogResult unwritten.
        For Each Expected In {New With {.Config = MissingImage, .Code = "53"}, New With {.Config = Undecodable, .Code = "6"}, New With {.Config = Unsaveable, .Code = "75"}, New With {.Config = Failing, .Code = "999"}}
            Dim Ini As New IniFile(Expected.Config)
            Assert.Equal(Expected.Code, Ini.GetString("Return", "ErrorCode", ""))
            Assert.NotEqual("", Ini.GetString("Return", "ErrorDescription", ""))
            Assert.Equal("", Ini.GetString("Return", "DialogResult", ""))
        Next
    End Sub

    <Fact>
    Public Sub ColourPickerReturnsTheMixedColourOnOkOnly()
        Dim Mix As Func(Of frmColor, Button, Color) =
            Function(Picker, Answer)
                ' The timer fires inside ShowDialog's modal loop; stopping it first makes it act
                ' only once.
                Dim Ticker As New Timer With {.Interval = 100}
                AddHandler Ticker.Tick, Sub()
                                            Ticker.Stop()
                                            ' The dynamic sRGB mixer is selected before the four
                                            ' values are set.
                                            Picker.tsSRGBMixer_Dynamic.PerformClick()
                                            Picker.txtRGB_R.Value = 10
                                            Picker.txtRGB_G.Value = 20
                                            Picker.txtRGB_B.Value = 30
                                            Picker.txtRGB_A.Value = 40
                                            If Answer Is Picker.cmdOK Then Picker.cmdOK.PerformClick() Else Picker.cmdCancel.PerformClick()
                                        End Sub
                Ticker.Start()
                Return Picker.ShowDialog(Color.White)
            End Function

        Using Picker As New frmColor
            ' FromArgb takes alpha first, so 40 is the A value set above.
            Assert.Equal(Color.FromArgb(40, 10, 20, 30), Mix(Picker, Picker.cmdOK))
        End Using
        Using Picker As New frmColor
            ' Cancel returns the colour the picker was opened with, not the mixed one.
            Assert.Equal(Color.White, Mix(Picker, Picker.cmdCancel))
        End Using
    End Sub
End Class
