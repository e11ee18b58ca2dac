''' <summary>
''' Converts between System.Drawing colours and an integer HSL form, with hue on a 0–360 scale and
''' saturation and lightness on 0–255. ColorToHSL and HSLToColor are the two directions, and HSL is
''' a shorthand that builds the structure and calls HSLToColor. HSLToColor clamps its inputs with
''' ToBounds and gets each channel from hue2rgb. The Max and Min overloads serve ColorToHSL, and
''' Normalize rescales a value linearly between two ranges.
''' </summary>
Module mdlFunctions
#Region "Types"
    ''' <summary>
    ''' The fields are whole numbers, so fractional results are rounded when they are stored here.
    ''' </summary>
    Structure HSLDATA
        Dim Hue As Integer
        Dim Saturation As Integer
        Dim Lightness As Integer
    End Structure
#End Region

#Region "Functions"
    Function HSL(ByVal Hue As Integer, ByVal Saturation As Integer, ByVal Lightness As Integer) As Color
        Dim HSLValue As New HSLDATA
        HSLValue.Hue = Hue
        HSLValue.Saturation = Saturation
        HSLValue.Lightness = Lightness
        Return HSLToColor(HSLValue)
    End Function

    Function ColorToHSL(ByVal Color As Color) As HSLDATA
        Dim R As Double = (Color.R / 255)
        Dim G As Double = (Color.G / 255)
        Dim B As Double = (Color.B / 255)

        Dim minValue As Double
        Dim maxValue As Double
        Dim l As Double
        Dim s As Double

        maxValue = Max(R, G, B)
        minValue = Min(R, G, B)
        l = (maxValue + minValue) / 2
        s = (maxValue + minValue) / 2

        Dim delta As Double
        Dim h As Double = (maxValue + minValue) / 2

        If maxValue = minValue Then
            h = 0
            s = 0
        Else
            delta = maxValue - minValue
            ' Worked example for pure red (255,0,0): max=1 and min=0, so l=0.5. This is not above
            ' 0.5, so s=1/(1+0)=1.
            s = IIf(l > 0.5, delta / (2 - maxValue - minValue), delta / (maxValue + minValue))
            ' The channel that holds the maximum sets the 60° sector. For red, the +6 wraps a
            ' negative (G−B) into the range 5–6, so h stays non-negative.
            Select Case maxValue
                Case R
                    h = ((G - B) / delta) + IIf(G < B, 6, 0)
                Case G
                    h = ((B - R) / delta) + 2
                Case B
                    h = ((R - G) / delta) + 4
            End Select
            h /= 6
        End If

        ' For the red example this gives Hue 0, Saturation 255 and Lightness 127.5, which rounds
        ' to 128.
        ColorToHSL.Hue = h * 360
        ColorToHSL.Saturation = s * 255
        ColorToHSL.Lightness = l * 255
    End Function

    Function HSLToColor(ByVal HSL As HSLDATA) As Color
        ' Out-of-range components are clamped rather than wrapped, so a hue of 400 is treated as
        ' 360.
        Dim H As Double = ToBounds(HSL.Hue, 0, 360) / 360
        Dim S As Double = ToBounds(HSL.Saturation, 0, 255) / 255
        Dim L As Double = ToBounds(HSL.Lightness, 0, 255) / 255

        Dim R, G, B As Double
        If S = 0 Then
            R = L
            G = L
            B = L
        Else
            ' q is the upper channel value and p the lower one. They are mirrored around L, so
            ' p+q=2L.
            Dim q As Double = IIf(L < 0.5, L * (1 + S), L + S - L * S)
            Dim p As Double = 2 * L - q

            ' The red and blue lookups are offset by a third of the hue circle on either side of
            ' green.
            R = hue2rgb(p, q, H + (1 / 3))
            G = hue2rgb(p, q, H)
            B = hue2rgb(p, q, H - (1 / 3))
        End If

        HSLToColor = Color.FromArgb(ToBounds(R * 255, 0, 255), ToBounds(G * 255, 0, 255), ToBounds(B * 255, 0, 255))
    End Function

    ''' <summary>
    ''' Returns a piecewise channel value for position t: a rising ramp from p to q, then a plateau
    ''' at q, then a falling ramp, then p. For example, t=1/12 gives (p+q)/2.
    ''' </summary>
    Function hue2rgb(ByVal p As Double, ByVal q As Double, ByVal t As Double) As Double
        ' A single wrap is enough because callers pass H±1/3, and H lies in 0..1.
        If (t < 0) Then t += 1
        If (t > 1) Then t -= 1
        If (t < 1 / 6) Then Return p + (q - p) * 6 * t
        If (t < 1 / 2) Then Return q
        If (t < 2 / 3) Then Return p + (q - p) * (2 / 3 - t) * 6
        Return p
    End Function

    Function ToBounds(ByVal Value As Integer, ByVal Min As Integer, ByVal Max As Integer) As Integer
        If Value < Min Then
            Return Min
        ElseIf Value > Max Then
            Return Max
        Else
            Return Value
        End If
    End Function

    ''' <summary>
    ''' The parameter order is OldMax, NewMax, OldMin, NewMin. For example, v=50 mapped from 0..100
    ''' to 0..255 gives 127.5, and Math.Round turns it into 128. If OldMax equals OldMin, this is a
    ''' floating division by zero.
    ''' </summary>
    Function Normalize(ByVal v As Double, ByVal OldMax As Integer, ByVal NewMax As Integer, ByVal OldMin As Integer, ByVal NewMin As Integer) As Double
        v -= OldMin
        OldMax -= OldMin
        Normalize = v
        Normalize /= OldMax
        Normalize *= NewMax - NewMin
        Normalize += NewMin
        Normalize = Math.Round(Normalize)
    End Function
#End Region
#Region "Value Based Functions"
    ''' <summary>
    ''' Each Object argument is converted to Integer on assignment, so fractional values are rounded
    ''' before they are compared.
    ''' </summary>
    Function Max(ByVal ParamArray Numbers() As Object) As Integer
        Dim MaxNumber As Integer
        Dim Number As Integer
        Dim Count As Integer

        Dim i As Integer = LBound(Numbers)
        If i = -1 Then Return 0
        Count = UBound(Numbers)

        MaxNumber = Numbers(i)
        For i = i To Count
            Number = Numbers(i)
            If Number > MaxNumber Then MaxNumber = Number
        Next

        Return MaxNumber
    End Function
    ''' <summary>
    ''' ColorToHSL calls this Double overload, so its fractional channel values are kept.
    ''' </summary>
    Function Max(ByVal ParamArray Numbers() As Double) As Double
        Dim MaxNumber As Double
        Dim Number As Double
        Dim Count As Integer

        Dim i As Integer = LBound(Numbers)
        If i = -1 Then Return 0
        Count = UBound(Numbers)

        MaxNumber = Numbers(i)
        For i = i To Count
            Number = Numbers(i)
            If Number > MaxNumber Then MaxNumber = Number
        Next

        Return MaxNumber
    End Function

    Function Min(ByVal ParamArray Numbers() As Integer) As Integer
        Dim MinNumber As Integer
        Dim Number As Integer
        Dim Count As Integer

        Dim i As Integer = LBound(Numbers)
        If i = -1 Then Return 0
        Count = UBound(Numbers)

        MinNumber = Numbers(i)
        For i = i To Count
            Number = Numbers(i)
            If Number < MinNumber Then MinNumber = Number
        Next

        Return MinNumber
    End Function
    Function Min(ByVal ParamArray Numbers() As Double) As Double
        Dim MinNumber As Double
        Dim Number As Double
        Dim Count As Integer

        Dim i As Integer = LBound(Numbers)
        If i = -1 Then Return 0
        Count = UBound(Numbers)

        MinNumber = Numbers(i)
        For i = i To Count
            Number = Numbers(i)
            If Number < MinNumber Then MinNumber = Number
        Next

        Return MinNumber
    End Function
#End Region

End Module
