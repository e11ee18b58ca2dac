' Converts Color values to and from HSV, HSL and YUV, each held in a small integer structure, and
' offers the shortcuts HSV, HSL and YUV that build a Color straight from three components. Forward
' converters read R, G and B, find the extremes with the module's own Max and Min overloads, and
' scale the results into integer ranges. Reverse converters clamp each channel to 0..255 before
' Color.FromArgb. HSL conversion calls hue2rgb once per channel and uses ToBounds to clamp both
' its inputs and its outputs. Rounding to integers means round trips can drift by a unit.
Imports System.Math

Module mdlColor
    Structure RGBDATA
        Dim Blue As Byte
        Dim Green As Byte
        Dim Red As Byte
    End Structure

    Structure YUVDATA
        Dim Y As Integer
        Dim U As Integer
        Dim V As Integer
    End Structure

    ''' <summary>
    ''' Scales as ColorToHSV produces them: Hue in degrees, Saturation on 0..360 rather than a
    ''' fraction, and Value as the largest channel, 0..255.
    ''' </summary>
    Structure HSVDATA
        Dim Hue As Integer
        Dim Saturation As Integer
        Dim Value As Integer
    End Structure

    ''' <summary>
    ''' Uses different scales from HSVDATA: Hue 0..360 degrees, and Saturation and Lightness on
    ''' 0..255.
    ''' </summary>
    Structure HSLDATA
        Dim Hue As Integer
        Dim Saturation As Integer
        Dim Lightness As Integer
    End Structure

    Function HSV(Hue As Integer, Sat As Integer, Value As Integer) As Color
        Dim Data As HSVDATA

        Data.Hue = Hue
        Data.Saturation = Sat
        Data.Value = Value

        Return HSVToColor(Data)
    End Function

    Public Function ColorToHSV(Color As Color) As HSVDATA
        Dim Red As Integer = Color.R
        Dim Green As Integer = Color.G
        Dim Blue As Integer = Color.B

        ' Qualified with mdlColor because the locals named Max and Min shadow the module functions
        ' in this scope.
        Dim Max As Integer = mdlColor.Max(Red, Green, Blue)
        Dim Min As Integer = mdlColor.Min(Red, Green, Blue)
        Dim Hue As Integer
        Dim Saturation As Double
        Dim Value As Integer

        If Max = Min Then
            Hue = 0
        Else
            If Max = Red Then
                ' This branch goes negative when Blue exceeds Green, so 360 is added and Mod wraps
                ' the result back. The Double result is rounded on assignment to the Integer Hue;
                ' for (255,0,0) it is (0+360) Mod 360 = 0.
                Hue = ((60 * ((Green - Blue) / (Max - Min))) + 360) Mod 360
            ElseIf Max = Green Then
                Hue = (60 * ((Blue - Red) / (Max - Min))) + 120
            ElseIf Max = Blue Then
                Hue = (60 * ((Red - Green) / (Max - Min))) + 240
            End If
        End If

        If Max = 0 Then
            Saturation = 0
        Else
            Saturation = 1 - (Min / Max)
        End If
        ' Pure red gives 1 - 0/255 = 1, which is stored as 360.
        Saturation *= 360
        Value = Max

        Dim Data As HSVDATA
        Data.Hue = Hue
        Data.Saturation = Saturation
        Data.Value = Value
        Return Data
    End Function

    Public Function HSVToColor(HSV As HSVDATA) As Color
        Dim Red, Green, Blue As Integer
        Dim Hue As Double = HSV.Hue
        Dim Sat As Double = HSV.Saturation / 360
        Dim Value As Double = HSV.Value

        ' Match picks the 60-degree sector, and a Hue of 360 wraps to sector 0. Example: Hue 90,
        ' Saturation 360 and Value 255 give Match 1, F 0.5, P 0 and Q 127.5, which rounds to 128,
        ' so the result is (128,255,0).
        Dim Match As Integer = Floor(Hue / 60) Mod 6
        Dim F As Double = Hue / 60 - Floor(Hue / 60)
        Dim P As Integer = Value * (1 - Sat)
        Dim Q As Integer = Value * (1 - F * Sat)
        Dim T As Integer = Value * (1 - (1 - F) * Sat)

        Select Case Match
            Case 0, 6
                Red = Value
                Green = T
                Blue = P
            Case 1
                Red = Q
                Green = Value
                Blue = P
            Case 2
                Red = P
                Green = Value
                Blue = T
            Case 3
                Red = P
                Green = Q
                Blue = Value
            Case 4
                Red = T
                Green = P
                Blue = Value
            Case 5
                Red = Value
                Green = P
                Blue = Q
        End Select

        ' Clamping keeps Color.FromArgb from throwing when Value or Saturation lie outside their
        ' ranges.
        If Red < 0 Then Red = 0
        If Green < 0 Then Green = 0
        If Blue < 0 Then Blue = 0
        If Red > 255 Then Red = 255
        If Green > 255 Then Green = 255
        If Blue > 255 Then Blue = 255

        Return Color.FromArgb(Red, Green, Blue)
    End Function

    Function HSL(Hue As Integer, Saturation As Integer, Lightness As Integer) As Color
        Dim Data As HSLDATA

        Data.Hue = Hue
        Data.Saturation = Saturation
        Data.Lightness = Lightness

        Return HSLToColor(Data)
    End Function

    Function ColorToHSL(Color As Color) As HSLDATA
        Dim R As Double = Color.R / 255
        Dim G As Double = Color.G / 255
        Dim B As Double = Color.B / 255

        Dim Max As Double = mdlColor.Max(R, G, B)
        Dim Min As Double = mdlColor.Min(R, G, B)
        Dim H As Double = (Max + Min) / 2, _
            S As Double = (Max + Min) / 2
        Dim D As Double, _
            M As Double = (Max + Min) / 2

        If Max = Min Then
            H = 0
            S = 0
        Else
            D = Max - Min

            ' IIf evaluates both branches, but because Max exceeds Min here, both denominators are
            ' positive.
            S = IIf(M > 0.5, D / (2 - Max - Min), D / (Max + Min))

            ' Cases are tried in order, so when channels tie for the maximum, the earliest of R,
            ' G, B picks the formula. Adding 6 in the R case keeps H non-negative before the
            ' division by 6.
            Select Case Max
                Case R : H = ((G - B) / D) + IIf(G < B, 6, 0)
                Case G : H = (B - R) / D + 2
                Case B : H = (R - G) / D + 4
            End Select

            H /= 6
        End If

        Dim Data As HSLDATA
        ' Pure red gives H 0, S 1 and M 0.5, stored as (0,255,128) after rounding.
        Data.Hue = H * 360
        Data.Saturation = S * 255
        Data.Lightness = M * 255
        Return Data
    End Function

    Function HSLToColor(HSL As HSLDATA) As Color
        ' Clamping the fields first keeps every fraction within 0..1.
        Dim H As Double = ToBounds(HSL.Hue, 0, 360) / 360
        Dim S As Double = ToBounds(HSL.Saturation, 0, 255) / 255
        Dim L As Double = ToBounds(HSL.Lightness, 0, 255) / 255
        Dim R, G, B As Double

        If S = 0 Then
            R = L
            G = L
            B = L
        Else
            ' C and M are the upper and lower levels passed to hue2rgb as q and p, and red and
            ' blue read the hue shifted a third either way. Example: (0,255,128) gives C 1 and M
            ' 1/255, so the result is (255,1,1), one unit off the red it came from.
            Dim C As Double = IIf(L < 0.5, L * (1 + S), L + S - L * S)
            Dim M As Double = 2 * L - C

            R = hue2rgb(M, C, H + 1 / 3)
            G = hue2rgb(M, C, H)
            B = hue2rgb(M, C, H - 1 / 3)
        End If

        Return Color.FromArgb(ToBounds(R * 255, 0, 255), ToBounds(G * 255, 0, 255), ToBounds(B * 255, 0, 255))
    End Function

    Function hue2rgb(ByVal p As Double, ByVal q As Double, ByVal t As Double) As Double
        ' A single wrap brings the ±1/3 offsets into 0..1. The result ramps from p to q over the
        ' first sixth, holds q until one half, ramps back down until two thirds, then stays at p.
        If t < 0 Then t += 1
        If t > 1 Then t -= 1
        If t < 1 / 6 Then Return p + (q - p) * 6 * t
        If t < 1 / 2 Then Return q
        If t < 2 / 3 Then Return p + (q - p) * (2 / 3 - t) * 6
        Return p
    End Function

    Function ColorToYUV(Color As Color) As YUVDATA
        Dim Data As YUVDATA
        Dim Red, Green, Blue As Integer
        Dim Y, U, V As Integer

        Red = Color.R
        Green = Color.G
        Blue = Color.B
        ' Fixed-point studio-range coefficients are scaled by 256, and adding 128 rounds before
        ' the shift. White gives (220*255+128)>>8 = 219, plus 16 = 235, with U = V = 128.
        Y = (((66 * Red + 129 * Green + 25 * Blue + 128) >> 8) + 16)
        U = (((-38 * Red - 74 * Green + 112 * Blue + 128) >> 8) + 128)
        V = (((112 * Red - 94 * Green - 18 * Blue + 128) >> 8) + 128)

        Data.Y = Y
        Data.U = U
        Data.V = V
        Return Data
    End Function

    Function YUV(y As Integer, u As Integer, v As Integer) As Color
        Dim red, green, blue As Integer

        ' Removes the offsets ColorToYUV adds. Example: (235,128,128) gives red = (298*219+128)>>8
        ' = 255.
        y -= 16
        u -= 128
        v -= 128

        red = (298 * y + 409 * v + 128) >> 8
        green = (298 * y - 100 * u - 208 * v + 128) >> 8
        blue = (298 * y + 516 * u + 128) >> 8

        ' Arbitrary Y, U, V triples can fall outside RGB, so each channel is clamped.
        If red < 0 Then red = 0
        If red > 255 Then red = 255
        If green < 0 Then green = 0
        If green > 255 Then green = 255
        If blue < 0 Then blue = 0
        If blue > 255 Then blue = 255

        Return Color.FromArgb(red, green, blue)
    End Function


    ''' <summary>
    ''' The function name doubles as the result variable, and the loop keeps the largest element
    ''' seen. The Integer and Double overloads serve ColorToHSV and ColorToHSL respectively.
    ''' </summary>
    Public Function Max(ByVal ParamArray Numbers() As Integer) As Integer
        Dim LB As Integer = LBound(Numbers)
        If LB = -1 Then Return 0
        Dim UB As Integer = UBound(Numbers)
        Max = Numbers(LB)
        For Index As Integer = LB To UB
            If Numbers(Index) > Max Then Max = Numbers(Index)
        Next
    End Function

    Public Function Max(ByVal ParamArray Numbers() As Double) As Double
        Dim LB As Integer = LBound(Numbers)
        If LB = -1 Then Return 0
        Dim UB As Integer = UBound(Numbers)
        Max = Numbers(LB)
        For Index As Integer = LB To UB
            If Numbers(Index) > Max Then Max = Numbers(Index)
        Next
    End Function

    ''' <summary>
    ''' Mirrors Max, keeping the smallest element seen.
    ''' </summary>
    Public Function Min(ByVal ParamArray Numbers() As Integer) As Integer
        Dim LB As Integer = LBound(Numbers)
        If LB = -1 Then Return 0
        Dim UB As Integer = UBound(Numbers)
        Min = Numbers(LB)
        For Index As Integer = LB To UB
            If Numbers(Index) < Min Then Min = Numbers(Index)
        Next
    End Function

    Public Function Min(ByVal ParamArray Numbers() As Double) As Double
        Dim LB As Integer = LBound(Numbers)
        If LB = -1 Then Return 0
        Dim UB As Integer = UBound(Numbers)
        Min = Numbers(LB)
        For Index As Integer = LB To UB
            If Numbers(Index) < Min Then Min = Numbers(Index)
        Next
    End Function

    ''' <summary>
    ''' Inclusive clamp; the Double products from HSLToColor are rounded to Integer on the way in.
    ''' </summary>
    Public Function ToBounds(ByVal Value As Integer, ByVal Min As Integer, ByVal Max As Integer) As Integer
        If Value < Min Then Return Min
        If Value > Max Then Return Max
        Return Value
    End Function
End Module
