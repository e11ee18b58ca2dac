Imports System.Drawing.Drawing2D
Imports System.Text.RegularExpressions

Module mdlUserInterface

    ''' <summary>
    ''' The skin configuration file.
    ''' </summary>
    Public SkinConfigurationFile As IniFile

#Region "UI colors"

    Public PanelGradientBegin As Color
    Public PanelGradientMiddle As Color
    Public PanelGradientEnd As Color
    Public PanelBorder As Color
    Public PanelLogicalBorder As Color
    Public WindowBase As Color

#End Region

    ''' <summary>
    ''' Needs cfgf to be set. A missing or empty ColorScheme path leaves SkinConfigurationFile as
    ''' Nothing, and every colour then falls back to its system default.
    ''' </summary>
    Public Sub LoadUISettings()
        Dim ConfigurationFile As String = cfgf.GetString("Initialization", "ColorScheme", "")

        If Not My.Computer.FileSystem.FileExists(ConfigurationFile) Then
            'It's not a serious error and the extension can continue even though the color scheme is lost.
            SkinConfigurationFile = Nothing
        Else
            SkinConfigurationFile = New IniFile(ConfigurationFile)
        End If

        PanelGradientBegin = SkinColor("PanelGradientBegin", SystemColors.Control)
        PanelGradientMiddle = SkinColor("PanelGradientMiddle", SystemColors.Control)
        PanelGradientEnd = SkinColor("PanelGradientEnd", SystemColors.Control)
        PanelBorder = SkinColor("PanelBorder", SystemColors.Control)
        ' Defaults to the darker system colour, unlike the other entries.
        PanelLogicalBorder = SkinColor("PanelLogicalBorder", SystemColors.ControlDark)
        WindowBase = SkinColor("WindowBase", SystemColors.Control)
    End Sub

    Public Function SkinColor(ByVal ColorName As String, ByVal DefaultColor As Color) As Color
        ' With no skin file the read below fails and the error is skipped. ColorString stays
        ' Nothing, which compares equal to "", so the default is returned. An entry that fails to
        ' convert returns the default set here.
        On Error Resume Next
        SkinColor = DefaultColor
        Dim ColorString As String = SkinConfigurationFile.GetString("ColorTable", ColorName, "")
        If ColorString = "" Then Return DefaultColor
        Return ResolveARGBFromString(ColorString, DefaultColor)
    End Function

    Public Function ResolveARGBFromString(ByVal ARGB As String, ByVal DefaultColor As Color) As Color
        Dim Values() As String = Split(ARGB, " ")
        ' The four-number test must come first, since any string with four numbers also matches
        ' the three-number pattern. "128 255 0 0" gives red at half alpha; "255 0 0" gives opaque
        ' red.
        If Regex.IsMatch(ARGB, "\d{1,3} \d{1,3} \d{1,3} \d{1,3}") Then
            'ARGB
            Return Color.FromArgb(Values(0), Values(1), Values(2), Values(3))
        ElseIf Regex.IsMatch(ARGB, "\d{1,3} \d{1,3} \d{1,3}") Then
            'RGB
            Return Color.FromArgb(Values(0), Values(1), Values(2))
        Else
            Return DefaultColor
        End If
    End Function

    Public Sub DrawPanelGradient(ByVal Panel As Panel, ByVal Graphics As Graphics, Optional ByVal GradientMode As LinearGradientMode = LinearGradientMode.Vertical)
        ' Without a skin file nothing is painted and the panel keeps its own background.
        If SkinConfigurationFile Is Nothing Then Exit Sub
        Dim StartColor As Color = PanelGradientBegin
        Dim MiddleColor As Color = PanelGradientMiddle
        Dim EndColor As Color = PanelGradientEnd
        ' Each half blends towards the middle colour, so the two fills meet at
        ' PanelGradientMiddle. Dividing with / allows half pixels: a 101-pixel panel splits at
        ' 50.5.
        If GradientMode = LinearGradientMode.Vertical Then
            Dim Rect As New RectangleF(0, 0, Panel.Width, Panel.Height / 2)
            Dim brush As New LinearGradientBrush(Rect, StartColor, MiddleColor, GradientMode)
            Dim Rect2 As New RectangleF(0, Panel.Height / 2 - 1, Panel.Width, Panel.Height / 2 + 1)
            Dim brush2 As New LinearGradientBrush(Rect2, MiddleColor, EndColor, GradientMode)
            Graphics.FillRectangle(brush, New RectangleF(0, 0, Panel.Width, Panel.Height / 2))
            Graphics.FillRectangle(brush2, New RectangleF(0, Panel.Height / 2, Panel.Width, Panel.Height / 2))
            brush.Dispose()
            brush2.Dispose()
        ElseIf GradientMode = LinearGradientMode.Horizontal Then
            Dim Rect As New RectangleF(0, 0, Panel.Width / 2, Panel.Height)
            Dim brush As New LinearGradientBrush(Rect, StartColor, MiddleColor, GradientMode)
            Dim Rect2 As New RectangleF(Panel.Width / 2, 0, Panel.Width / 2, Panel.Height)
            Dim brush2 As New LinearGradientBrush(Rect2, MiddleColor, EndColor, GradientMode)
            Graphics.FillRectangle(brush, New RectangleF(0, 0, Panel.Width / 2, Panel.Height))
            Graphics.FillRectangle(brush2, New RectangleF(Panel.Width / 2, 0, Panel.Width / 2, Panel.Height))
            brush.Dispose()
            brush2.Dispose()
        Else
            ' Any other mode paints nothing.
            MsgBox("unspecified gradient mode")
        End If
    End Sub

    ''' <summary>
    ''' Matches a control's background to the background color relative to it's own position in the parent panel. Please note that the control's parent MUST be a Panel, or this sub will fail to work.
    ''' </summary>
    ''' <param name="ctl">The control to match to the parent panel.</param>
    Public Sub MatchGradientBackground(ByRef ctl As Control)
        If Not TypeOf ctl.Parent Is Panel Then Exit Sub
        Dim pnl As Panel = ctl.Parent
        ' This is the ratio of the control's vertical centre to half the panel height. Below 1 the
        ' control sits in the top half; 1 or more puts it in the bottom half. This assumes the
        ' vertical gradient. Example: a panel 200 high with a control at Top 140, Height 20 gives
        ' 150 / 100 = 1.5. The blend amount is then 255 * 0.5 = 127.5, which rounds to 128.
        Dim CHeight As Double = (ctl.Top + ctl.Height / 2) / (pnl.ClientRectangle.Height / 2)
        If CHeight >= 1 Then
            'Blend the second part of the gradient.
            ctl.BackColor = BlendColors(PanelGradientEnd, PanelGradientMiddle, ToBounds(255 * (CHeight - 1), 0, 255))
        Else
            'Blend the first part of the gradient.
            ctl.BackColor = BlendColors(PanelGradientMiddle, PanelGradientBegin, ToBounds(255 * CHeight, 0, 255))
        End If
    End Sub

    ''' <summary>
    ''' Blends two colors together.
    ''' </summary>
    ''' <param name="Color1">The first color.</param>
    ''' <param name="Color2">The second color.</param>
    Public Function BlendColors(ByVal Color1 As Color, ByVal Color2 As Color, Optional ByVal BlendAmount As Byte = 128) As Color
        'Function algorithm:
        'Get the first color and split it into RGB+Alpha.
        Dim R1, G1, B1, A1 As Integer
        Dim R2, G2, B2, A2 As Integer
        Dim RD, GD, BD, AD As Integer
        A1 = Color1.A
        R1 = Color1.R
        G1 = Color1.G
        B1 = Color1.B

        'Get the second color and split it into RGB+Alpha.
        A2 = Color2.A
        R2 = Color2.R
        G2 = Color2.G
        B2 = Color2.B

        ' BlendAmount is Color1's weight out of 255: 255 gives Color1 and 0 gives Color2. Each
        ' result lies between the two inputs, so it stays within 0 to 255. Example: R1 255, R2 0
        ' and amount 128 give 128.
        AD = (A1 * BlendAmount + A2 * (255 - BlendAmount)) / 255.0R
        RD = (R1 * BlendAmount + R2 * (255 - BlendAmount)) / 255.0R
        GD = (G1 * BlendAmount + G2 * (255 - BlendAmount)) / 255.0R
        BD = (B1 * BlendAmount + B2 * (255 - BlendAmount)) / 255.0R
        Return Color.FromArgb(AD, RD, GD, BD)
    End Function

    ''' <summary>
    ''' Bounds a value between two specified values.
    ''' </summary>
    ''' <param name="Value">Value.</param>
    ''' <param name="Min">Minimal value.</param>
    ''' <param name="Max">Maximal value.</param>
    ''' <remarks>Please note that if for some reason Min is greater than Value, this function returns Min even if Value is less than Max.</remarks>
    Public Function ToBounds(ByVal Value As Integer, ByVal Min As Integer, ByVal Max As Integer) As Integer
        If Value < Min Then
            Return Min
        ElseIf Value > Max Then
            Return Max
        Else
            Return Value
        End If
    End Function

End Module
