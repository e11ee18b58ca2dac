''' <summary>
''' A color-picker dialog: ShowDialog stores the starting color, shows the form modally, and returns
''' the edited color on OK or the starting color otherwise. Four picture-box sliders for red, green,
''' blue and alpha, and four numeric inputs, all edit the shared fields RGB_R to RGB_A. Every edit
''' ends in picRGB_MouseMove, which rebuilds CurColor from those fields, redraws the slider
''' gradients and refreshes the preview and labels. The flags RGBIsDown and RGBIsInc stop a slider
''' and its numeric input from setting each other off in a loop.
''' </summary>
Public Class frmColor

    Private IsSettingColor As Boolean
    Private IsLoading As Boolean

    Private CurColor As Color

    ' Color Sliders

    Private RGBIsDown As Boolean
    ''' <summary>
    ''' True while a numeric input is driving its slider, so the slider code does not write the
    ''' value back into that same input.
    ''' </summary>
    Private RGBIsInc As Boolean
    ''' <summary>
    ''' Chooses the gradient style: dynamic bars show the current mix of the other channels, static
    ''' bars show fixed pure-channel ramps.
    ''' </summary>
    Private RGBDynamic As Boolean

    ''' <summary>
    ''' Channel values from 0 to 255; CurColor is always rebuilt from all four together.
    ''' </summary>
    Private RGB_R, RGB_G, RGB_B, RGB_A As Integer

    Public Function ShowDialog(ByVal InitColor As Color, Optional ByVal owner As IWin32Window = Nothing) As Color
        InitializeWithColor(InitColor)

        ' Load runs inside MyBase.ShowDialog, after CurColor is set, so the sliders open at
        ' InitColor.
        If MyBase.ShowDialog(owner) = DialogResult.OK Then
            Return CurColor
        Else
            Return InitColor
        End If
    End Function

    Public Sub InitializeWithColor(ByVal InitColor As Color)
        CurColor = InitColor
        UpdateColorDisplay()
    End Sub

    Private Sub UpdateColorDisplay()
        On Error Resume Next

        IsSettingColor = True

        picColor.BackColor = CurColor
        picColor.Refresh()
        lblR.Text = CurColor.R
        lblG.Text = CurColor.G
        lblB.Text = CurColor.B
        lblA.Text = CurColor.A
        ' Hex gives uppercase digits without a leading zero, so each part is padded and the whole
        ' is lowercased: R=10, G=255, B=0 gives "A", "FF", "0", which becomes "#0aff00".
        lblHTML.Text = "#" & LCase(As2Digit(Hex(CurColor.R)) & As2Digit(Hex(CurColor.G)) & As2Digit(Hex(CurColor.B)))
        lblR.Refresh()
        lblG.Refresh()
        lblB.Refresh()
        lblA.Refresh()
        lblHTML.Refresh()

        IsSettingColor = False
    End Sub

    ''' <summary>
    ''' Input longer than two characters is returned unchanged.
    ''' </summary>
    Public Function As2Digit(ByVal number As String) As String
        If Len(number) = 0 Then Return "00"
        If Len(number) = 1 Then Return "0" & number

        Return number
    End Function

    Private Sub frmColor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ColorSelectorInitialize_RGBMixer()
    End Sub

    Private Sub frmColor_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

    End Sub

#Region "Color Selectors"

#Region "RGB Color Mixer"

    Private Sub ColorSelectorInitialize_RGBMixer()
        ' The bitmaps match each box's size, and they must exist before DrawRGBGradients draws
        ' into them.
        picRGB_R.Image = New Bitmap(picRGB_R.Width, picRGB_R.Height)
        picRGB_G.Image = New Bitmap(picRGB_G.Width, picRGB_G.Height)
        picRGB_B.Image = New Bitmap(picRGB_B.Width, picRGB_B.Height)
        picRGB_A.Image = New Bitmap(picRGB_A.Width, picRGB_A.Height)
        DrawRGBGradients()

        RGB_R = CurColor.R
        RGB_G = CurColor.G
        RGB_B = CurColor.B
        RGB_A = CurColor.A

        ' Each slider is moved by a simulated left click at the matching x position, for example
        ' R=128 on a 255-pixel box gives x=128. All four fields are set first because every click
        ' rebuilds CurColor from all of them.
        picRGB_MouseDown(picRGB_R, New MouseEventArgs(MouseButtons.Left, 1, CInt(RGB_R / 255 * picRGB_R.Width), 1, 0))
        picRGB_MouseDown(picRGB_G, New MouseEventArgs(MouseButtons.Left, 1, CInt(RGB_G / 255 * picRGB_G.Width), 1, 0))
        picRGB_MouseDown(picRGB_B, New MouseEventArgs(MouseButtons.Left, 1, CInt(RGB_B / 255 * picRGB_B.Width), 1, 0))
        picRGB_MouseDown(picRGB_A, New MouseEventArgs(MouseButtons.Left, 1, CInt(RGB_A / 255 * picRGB_A.Width), 1, 0))

        ' The simulated clicks leave RGBIsDown set. Without this reset, plain mouse movement over
        ' a slider would drag it with no button pressed.
        RGBIsDown = False
    End Sub

    Private Sub ColorSelectorDeInitialize_RGBMixer()
        picRGB_R.Image = Nothing
        picRGB_G.Image = Nothing
        picRGB_B.Image = Nothing
        picRGB_A.Image = Nothing
    End Sub

    Private Sub DrawRGBGradients()
        ' In the alpha bar the start color is fully transparent. In the static branch, the
        ' three-argument FromArgb gives an opaque end color.
        If RGBDynamic Then
            DrawBasicGradient(picRGB_R.Image, Color.FromArgb(RGB_A, 0, RGB_G, RGB_B), Color.FromArgb(RGB_A, 255, RGB_G, RGB_B))
            DrawBasicGradient(picRGB_G.Image, Color.FromArgb(RGB_A, RGB_R, 0, RGB_B), Color.FromArgb(RGB_A, RGB_R, 255, RGB_B))
            DrawBasicGradient(picRGB_B.Image, Color.FromArgb(RGB_A, RGB_R, RGB_G, 0), Color.FromArgb(RGB_A, RGB_R, RGB_G, 255))
            DrawBasicGradient(picRGB_A.Image, Color.FromArgb(0, RGB_R, RGB_G, RGB_B), Color.FromArgb(255, RGB_R, RGB_G, RGB_B))
        Else
            DrawBasicGradient(picRGB_R.Image, Color.Black, Color.FromArgb(255, 0, 0))
            DrawBasicGradient(picRGB_G.Image, Color.Black, Color.FromArgb(0, 255, 0))
            DrawBasicGradient(picRGB_B.Image, Color.Black, Color.FromArgb(0, 0, 255))
            DrawBasicGradient(picRGB_A.Image, Color.Transparent, Color.FromArgb(RGB_R, RGB_G, RGB_B))
        End If
        picRGB_R.Refresh()
        picRGB_G.Refresh()
        picRGB_B.Refresh()
        picRGB_A.Refresh()
    End Sub

    Private Sub picRGB_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picRGB_R.MouseDown, picRGB_G.MouseDown, picRGB_B.MouseDown, picRGB_A.MouseDown
        ' One handler serves all four sliders. It marks the drag as started and then reuses the
        ' move logic to apply the click position.
        RGBIsDown = True
        picRGB_MouseMove(sender, e)
    End Sub

    Private Sub picRGB_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picRGB_R.MouseMove, picRGB_G.MouseMove, picRGB_B.MouseMove, picRGB_A.MouseMove
        If RGBIsDown Then
            Dim PBox As PictureBox = CType(sender, PictureBox)
            Dim New_X As Integer = mdlUserInterface.ToBounds(e.X, 0, PBox.Width)
            Dim PInd As PictureBox = Nothing

            If sender Is picRGB_R Then
                PInd = picRGB_RIndicator
                ' The position is scaled to 0 to 255. For example, x=100 on a 200-pixel box gives
                ' 127.5, and CInt rounds half to even, so the value is 128.
                RGB_R = CInt(New_X / PBox.Width * 255)
                ' Setting Value raises ValueChanged, but that handler returns at once because
                ' RGBIsDown is true.
                If Not RGBIsInc Then txtRGB_R.Value = RGB_R : txtRGB_R.Refresh()
            End If
            If sender Is picRGB_G Then
                PInd = picRGB_GIndicator
                RGB_G = CInt(New_X / PBox.Width * 255)
                If Not RGBIsInc Then txtRGB_G.Value = RGB_G : txtRGB_G.Refresh()
            End If
            If sender Is picRGB_B Then
                PInd = picRGB_BIndicator
                RGB_B = CInt(New_X / PBox.Width * 255)
                If Not RGBIsInc Then txtRGB_B.Value = RGB_B : txtRGB_B.Refresh()
            End If
            If sender Is picRGB_A Then
                PInd = picRGB_AIndicator
                RGB_A = CInt(New_X / PBox.Width * 255)
                If Not RGBIsInc Then txtRGB_A.Value = RGB_A : txtRGB_A.Refresh()
            End If

            If Not PInd Is Nothing Then
                ' Centres the indicator under the position. It relies on the indicator and the
                ' slider box sharing the same parent coordinates.
                PInd.Left = PBox.Left + New_X - PInd.Width / 2
                PInd.Refresh()
            End If

            CurColor = Color.FromArgb(RGB_A, RGB_R, RGB_G, RGB_B)
            ' The gradients are redrawn on every change because dynamic bars depend on the other
            ' channels.
            DrawRGBGradients()
            UpdateColorDisplay()
        End If
    End Sub

    Private Sub picRGB_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picRGB_R.MouseUp, picRGB_G.MouseUp, picRGB_B.MouseUp, picRGB_A.MouseUp
        ' Releasing the button ends the drag, so later moves are ignored until the next press.
        RGBIsDown = False
    End Sub

    Private Sub tsSRGBMixer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsSRGBMixer_Static.Click, tsSRGBMixer_Dynamic.Click
        ' The two toolstrip buttons behave as a radio pair, and RGBDynamic follows whichever one
        ' is checked.
        If sender Is tsSRGBMixer_Static Then
            tsSRGBMixer_Static.Checked = True
            tsSRGBMixer_Dynamic.Checked = False
        ElseIf sender Is tsSRGBMixer_Dynamic Then
            tsSRGBMixer_Static.Checked = False
            tsSRGBMixer_Dynamic.Checked = True
        End If
        RGBDynamic = tsSRGBMixer_Dynamic.Checked

        If Not IsLoading Then DrawRGBGradients()
    End Sub

    Private Sub txtRGB_R_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRGB_R.ValueChanged
        ' The value was set by slider code during a drag, so it is already applied.
        If RGBIsDown Then Exit Sub
        RGBIsInc = True
        RGB_R = Convert.ToInt32(txtRGB_R.Value)
        ' The value is mapped back to a slider x position, for example 255 on a 300-pixel box
        ' gives x=300, and is then pushed through the normal click path.
        picRGB_MouseDown(picRGB_R, New MouseEventArgs(MouseButtons.Left, 1, CInt(RGB_R / 255 * picRGB_R.Width), 1, 0))
        ' picRGB_MouseDown left both flags set; they are cleared so that later typing and mouse
        ' movement behave normally.
        RGBIsDown = False
        RGBIsInc = False
    End Sub

    ''' <summary>
    ''' Green, blue and alpha use the same steps as red, each with its own slider.
    ''' </summary>
    Private Sub txtRGB_G_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRGB_G.ValueChanged
        If RGBIsDown Then Exit Sub
        RGBIsInc = True
        RGB_G = Convert.ToInt32(txtRGB_G.Value)
        picRGB_MouseDown(picRGB_G, New MouseEventArgs(MouseButtons.Left, 1, CInt(RGB_G / 255 * picRGB_G.Width), 1, 0))
        RGBIsDown = False
        RGBIsInc = False
    End Sub

    Private Sub txtRGB_B_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRGB_B.ValueChanged
        If RGBIsDown Then Exit Sub
        RGBIsInc = True
        RGB_B = Convert.ToInt32(txtRGB_B.Value)
        picRGB_MouseDown(picRGB_B, New MouseEventArgs(MouseButtons.Left, 1, CInt(RGB_B / 255 * picRGB_B.Width), 1, 0))
        RGBIsDown = False
        RGBIsInc = False
    End Sub

    Private Sub txtRGB_A_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRGB_A.ValueChanged
        If RGBIsDown Then Exit Sub
        RGBIsInc = True
        RGB_A = Convert.ToInt32(txtRGB_A.Value)
        picRGB_MouseDown(picRGB_A, New MouseEventArgs(MouseButtons.Left, 1, CInt(RGB_A / 255 * picRGB_A.Width), 1, 0))
        RGBIsDown = False
        RGBIsInc = False
    End Sub

#End Region

    ''' <summary>
    ''' Draws a one-pixel line per column, or per row when vertical, blending the two colors
    ''' linearly. For a 100-pixel width running from black to red, column 25 gets r = 255*0.25 =
    ''' 63.75, which is stored as 64. The loop is inclusive, so the final line is exactly Color2.
    ''' </summary>
    Private Sub DrawBasicGradient(ByVal bm As Bitmap, ByVal Color1 As Color, ByVal Color2 As Color, Optional ByVal IsVertical As Boolean = False)
        Dim PicGraph As Graphics

        PicGraph = Graphics.FromImage(bm)
        ' Clearing first matters for translucent colors, because drawing semi-transparent lines
        ' over the previous gradient would blend with it.
        PicGraph.Clear(Color.Transparent)

        Dim g, r, b, a As Integer

        If Not IsVertical Then
            For i As Integer = 0 To bm.Width
                r = Color2.R * (i / bm.Width) + Color1.R * (1 - i / bm.Width)
                g = Color2.G * (i / bm.Width) + Color1.G * (1 - i / bm.Width)
                b = Color2.B * (i / bm.Width) + Color1.B * (1 - i / bm.Width)
                a = Color2.A * (i / bm.Width) + Color1.A * (1 - i / bm.Width)
                Using LinePen As New Pen(Color.FromArgb(a, r, g, b))
                    PicGraph.DrawLine(LinePen, i, 0, i, bm.Height)
                End Using
            Next
        Else
            For i As Integer = 0 To bm.Height
                r = Color2.R * (i / bm.Height) + Color1.R * (1 - i / bm.Height)
                g = Color2.G * (i / bm.Height) + Color1.G * (1 - i / bm.Height)
                b = Color2.B * (i / bm.Height) + Color1.B * (1 - i / bm.Height)
                a = Color2.A * (i / bm.Height) + Color1.A * (1 - i / bm.Height)
                Using LinePen As New Pen(Color.FromArgb(a, r, g, b))
                    PicGraph.DrawLine(LinePen, 0, i, bm.Width, i)
                End Using
            Next
        End If

        ' Only the Graphics object is released; the bitmap stays with its picture box.
        PicGraph.Dispose()
    End Sub

#End Region

    Private Sub picColor_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picColor.Paint
        ' Fills the preview with the panel's BackColor, which UpdateColorDisplay keeps equal to
        ' CurColor, including its alpha.
        Using PreviewBrush As New SolidBrush(CType(sender, Panel).BackColor)
            e.Graphics.FillRectangle(PreviewBrush, e.ClipRectangle)
        End Using
    End Sub

    Private Sub ToolStripContainer1_ContentPanel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ToolStripContainer1.ContentPanel.Paint
        DrawPanelGradient(ToolStripContainer1.ContentPanel, e.Graphics, Drawing2D.LinearGradientMode.Vertical)
    End Sub
End Class
