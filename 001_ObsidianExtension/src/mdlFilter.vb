' Blurs a 32-bit ARGB bitmap in place with a separable Gaussian kernel. ApplyFilter reads the
' radius, edge fill mode and channel checkboxes from frmMain, locks bm and copies its bytes out. A
' horizontal pass of BlurPixel turns imgBytes into buffer_In, then a vertical pass turns buffer_In
' into buffer_Out, which is copied back before unlocking. Progress and cancellation go through
' frmProcessing and the shared CancelFilter flag. A cancel unlocks bm and throws
' FilterCanceledException before any write-back, so the bitmap keeps its original pixels.
Imports System.Drawing.Imaging

Module mdlFilter
    ''' <summary>
    ''' Values must follow the item order of frmMain.cboEdgeFillMode, because ApplyFilter assigns
    ''' its SelectedIndex straight to this type. An index of -1 matches no Case in BlurPixel, so
    ''' out-of-range samples are then dropped as with Ignore.
    ''' </summary>
    Enum NPSExtensionEdgeFillMode
        Ignore = 0
        OutermostColor = 1
        Reflection = 2
        Transparency = 3
    End Enum

    Private Const BITS_PER_PIXEL As Integer = 32
    Private Const BYTES_PER_PIXEL As Integer = 4
    Private Const UsePixelFormat As Integer = PixelFormat.Format32bppArgb

    Private Const CH_B As Integer = 0
    Private Const CH_G As Integer = 1
    Private Const CH_R As Integer = 2
    Private Const CH_A As Integer = 3

    ''' <summary>
    ''' Reset at the start of ApplyFilter, set by the Cancel button on frmProcessing, and checked
    ''' after each DoEvents poll.
    ''' </summary>
    Public CancelFilter As Boolean = False

    Public Sub ApplyFilter(ByRef bm As Bitmap, _
                           Optional ByVal UpdateProgress As Boolean = False, _
                           Optional ByVal ClipX As Integer = -1, Optional ByVal ClipY As Integer = -1, Optional ByVal ClipWidth As Integer = -1, Optional ByVal ClipHeight As Integer = -1)
        CancelFilter = False

        Dim i As Integer
        Dim BufferSize As Integer

        Dim BMD As BitmapData

        Dim Channel_Blue As Boolean
        Dim Channel_Green As Boolean
        Dim Channel_Red As Boolean
        Dim Channel_Alpha As Boolean

        Dim EdgeFillMode As NPSExtensionEdgeFillMode

        If ClipWidth = -1 Then ClipWidth = bm.Width
        ' The slider radius is scaled by bm.Width / ClipWidth. For example, slider 8, a bm 200
        ' wide and a ClipWidth of 800 give 8 * 0.25 = 2. A ClipWidth of 0 makes the ratio
        ' infinite, and CInt then throws OverflowException.
        Dim BlurRadius As Integer = CInt(frmMain.sldRadius.Value * (bm.Width / ClipWidth))

        EdgeFillMode = frmMain.cboEdgeFillMode.SelectedIndex

        Channel_Red = frmMain.chkChannelRed.Checked
        Channel_Green = frmMain.chkChannelGreen.Checked
        Channel_Blue = frmMain.chkChannelBlue.Checked
        Channel_Alpha = frmMain.chkChannelAlpha.Checked

        If UpdateProgress Then
            frmProcessing.SetProgress(0)
            frmProcessing.SetStatus("Applying filter...", TriState.True)
        End If

        ' Locking as Format32bppArgb yields blue, green, red, alpha bytes per pixel whatever the
        ' bitmap's own format, so the CH_ offsets hold.
        BMD = bm.LockBits(New Rectangle(0, 0, bm.Width, bm.Height), ImageLockMode.ReadWrite, PixelFormat.Format32bppArgb)

        BufferSize = BMD.Stride * BMD.Height

        ' Each pass reads one buffer and writes another, so neither pass reads a neighbour it has
        ' already overwritten.
        Dim imgBytes(BufferSize - 1) As Byte

        Dim buffer_In(BufferSize - 1) As Byte
        Dim buffer_Out(BufferSize - 1) As Byte

        Runtime.InteropServices.Marshal.Copy(BMD.Scan0, imgBytes, 0, BufferSize)

        Dim Width As Integer = BMD.Width
        Dim Height As Integer = BMD.Height

        Dim CurX As Integer = 0
        Dim CurY As Integer = 0

        Dim ProcessX As Integer = IIf(ClipX = -1, 0, ClipX)
        Dim ProcessY As Integer = IIf(ClipY = -1, 0, ClipY)

        Dim MatrixSize As Integer

        MatrixSize = BlurRadius * 2 + 1

        ' Weights are e^(-pi * t^2), with t = (i - BlurRadius) / BlurRadius running from -1 to 1.
        ' For radius 2 they are about 0.043, 0.456, 1, 0.456, 0.043. With radius 0 the single
        ' weight is NaN from 0/0, but BlurPixel never reads the weights then.
        Dim Weights(MatrixSize - 1) As Double

        For i = 0 To MatrixSize - 1
            Weights(i) = Math.E ^ (-(Math.PI * (((i - BlurRadius) / BlurRadius) ^ 2)))
        Next

        For CurY = 0 To Height - 1
            For CurX = 0 To Width - 1
                BlurPixel(buffer_In, imgBytes, CurX, CurY, Width, Height, BMD.Stride, False, Channel_Blue, Channel_Green, Channel_Red, Channel_Alpha, BlurRadius, EdgeFillMode, Weights)
            Next

            If UpdateProgress Then
                ' Polls every 16 rows; this pass fills 0-50%. DoEvents lets the Cancel click run.
                ' Nothing has been copied back to bm when the cancel throws, and bm is unlocked.
                If CurY Mod 16 = 0 Then
                    frmProcessing.SetProgress(CInt(CurY / bm.Height * 50))

                    System.Windows.Forms.Application.DoEvents()
                    If CancelFilter Then
                        bm.UnlockBits(BMD)
                        Throw New FilterCanceledException
                    End If
                End If
            End If
        Next

        ' The vertical pass reads only buffer_In. Columns are its outer loop, so polls happen
        ' every 16 columns and map to 50-100%; for example, column 100 of 200 reports 75.
        imgBytes = Nothing
        For CurX = 0 To Width - 1
            For CurY = 0 To Height - 1
                BlurPixel(buffer_Out, buffer_In, CurX, CurY, Width, Height, BMD.Stride, True, Channel_Blue, Channel_Green, Channel_Red, Channel_Alpha, BlurRadius, EdgeFillMode, Weights)
            Next

            If UpdateProgress Then
                If CurX Mod 16 = 0 Then
                    frmProcessing.SetProgress(CInt(CurX / bm.Width * 50 + 50))

                    System.Windows.Forms.Application.DoEvents()
                    If CancelFilter Then
                        bm.UnlockBits(BMD)
                        Throw New FilterCanceledException
                    End If
                End If
            End If
        Next

        ' "%1" leaves the status text as it is while hiding the bar. Progress 100 then disables
        ' Cancel before the write-back.
        If UpdateProgress Then
            frmProcessing.SetStatus("%1", TriState.False)
            frmProcessing.SetProgress(100)
        End If

        Runtime.InteropServices.Marshal.Copy(buffer_Out, 0, BMD.Scan0, BufferSize) 'Get the image back Into the bitmap

        bm.UnlockBits(BMD)

        buffer_In = Nothing
        buffer_Out = Nothing
        BMD = Nothing
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Computes one output pixel as the weighted average of the 2 * BlurRadius + 1 samples centred
    ''' on it along its row, or along its column when isVertical, and writes it to the same address
    ''' in ImageBytes. Channels whose flag is False, and every channel when BlurRadius is 0, keep
    ''' the source value.
    ''' </summary>
    Private Sub BlurPixel(ByRef ImageBytes() As Byte, ByRef SrcBytes() As Byte, _
                          ByVal x As Integer, ByVal y As Integer, ByVal Width As Integer, ByVal Height As Integer, ByVal Stride As Integer, ByVal isVertical As Boolean, _
                          ByVal Channel_Blue As Boolean, ByVal Channel_Green As Boolean, ByVal Channel_Red As Boolean, ByVal Channel_Alpha As Boolean, ByVal BlurRadius As Integer, ByVal EdgeFillMode As NPSExtensionEdgeFillMode, ByVal weights() As Double)
        Dim blue, green, red, alpha As Byte

        blue = SrcBytes(CH_B + (y * Stride) + (x * BYTES_PER_PIXEL))
        green = SrcBytes(CH_G + (y * Stride) + (x * BYTES_PER_PIXEL))
        red = SrcBytes(CH_R + (y * Stride) + (x * BYTES_PER_PIXEL))
        alpha = SrcBytes(CH_A + (y * Stride) + (x * BYTES_PER_PIXEL))

        If BlurRadius > 0 Then
            Dim channel_b, channel_g, channel_r, channel_a As Double
            Dim total_weight As Double

            Dim cur, length As Integer
            Dim addr As Integer
            Dim pos As Integer
            Dim i As Integer

            channel_b = 0
            channel_g = 0
            channel_r = 0
            channel_a = 0
            total_weight = 0

            cur = IIf(isVertical, y, x)
            length = IIf(isVertical, Height, Width)

            'main loop
            For i = 0 To BlurRadius * 2
                ' pos runs from cur - BlurRadius to cur + BlurRadius, pairing each sample with
                ' weights(i). For example, radius 2 at x = 0 gives pos -2 to 2.
                pos = cur + i - BlurRadius

                If isVertical Then
                    addr = (pos * Stride) + (x * BYTES_PER_PIXEL)
                Else
                    addr = (y * Stride) + (pos * BYTES_PER_PIXEL)
                End If

                If (isVertical AndAlso (pos >= 0 And pos < Height)) OrElse _
                   ((Not isVertical) AndAlso (pos >= 0 And pos < Width)) Then
                    channel_b += SrcBytes(addr + CH_B) * weights(i)
                    channel_g += SrcBytes(addr + CH_G) * weights(i)
                    channel_r += SrcBytes(addr + CH_R) * weights(i)
                    channel_a += SrcBytes(addr + CH_A) * weights(i)
                    total_weight += weights(i)
                Else
                    Dim RealAddr As Integer

                    ' Ignore adds neither value nor weight, so the average covers only the
                    ' in-range samples.
                    Select Case EdgeFillMode
                        Case NPSExtensionEdgeFillMode.Ignore
                            'do nothing
                        Case NPSExtensionEdgeFillMode.OutermostColor
                            Dim Index As Integer

                            ' Any out-of-range pos is either negative or at least length, so this
                            ' clamps to the first or the last pixel. For example, pos -2 reads
                            ' index 0, and pos 11 with length 10 reads index 9.
                            If pos <= 0 Then
                                Index = 0
                            Else
                                Index = length - 1
                            End If

                            If isVertical Then
                                RealAddr = (Index * Stride) + (x * BYTES_PER_PIXEL)
                            Else
                                RealAddr = (y * Stride) + (Index * BYTES_PER_PIXEL)
                            End If

                            channel_b += SrcBytes(RealAddr + CH_B) * weights(i)
                            channel_g += SrcBytes(RealAddr + CH_G) * weights(i)
                            channel_r += SrcBytes(RealAddr + CH_R) * weights(i)
                            channel_a += SrcBytes(RealAddr + CH_A) * weights(i)
                            total_weight += weights(i)
                        Case NPSExtensionEdgeFillMode.Reflection
                            Dim Index As Integer

                            ' Mirrors about the edge: pos -2 reads index 2, and with length 10,
                            ' pos 10 reads 9 and pos 11 reads 8. Index stays within 0 to length -
                            ' 1 only while BlurRadius is less than length.
                            If pos <= 0 Then
                                Index = System.Math.Abs(pos)
                            Else
                                Index = length - 1 - System.Math.Abs(pos - length)
                            End If

                            If isVertical Then
                                RealAddr = (Index * Stride) + (x * BYTES_PER_PIXEL)
                            Else
                                RealAddr = (y * Stride) + (Index * BYTES_PER_PIXEL)
                            End If

                            channel_b += SrcBytes(RealAddr + CH_B) * weights(i)
                            channel_g += SrcBytes(RealAddr + CH_G) * weights(i)
                            channel_r += SrcBytes(RealAddr + CH_R) * weights(i)
                            channel_a += SrcBytes(RealAddr + CH_A) * weights(i)
                            total_weight += weights(i)
                        Case NPSExtensionEdgeFillMode.Transparency
                            ' Outside samples take the centre pixel's colour with an alpha of 1,
                            ' pulling edge alpha down. For example, radius 1 at x = 0 with an
                            ' opaque pixel and an opaque neighbour gives (0.043 + 255 + 255 *
                            ' 0.043) / 1.086, about 245.
                            channel_b += blue * weights(i)
                            channel_g += green * weights(i)
                            channel_r += red * weights(i)
                            channel_a += 1 * weights(i)
                            total_weight += weights(i)
                    End Select
                End If
            Next

            ' Dividing by total_weight normalises the sum. It is never 0, because the centre
            ' sample, with weight 1, is always in range.
            If Channel_Blue Then blue = ToByte(CInt(channel_b / total_weight))
            If Channel_Green Then green = ToByte(CInt((channel_g) / (total_weight)))
            If Channel_Red Then red = ToByte(CInt((channel_r) / (total_weight)))
            If Channel_Alpha Then alpha = ToByte(CInt((channel_a) / (total_weight)))
        End If

        ImageBytes(CH_B + (y * Stride) + (x * BYTES_PER_PIXEL)) = blue
        ImageBytes(CH_G + (y * Stride) + (x * BYTES_PER_PIXEL)) = green
        ImageBytes(CH_R + (y * Stride) + (x * BYTES_PER_PIXEL)) = red
        ImageBytes(CH_A + (y * Stride) + (x * BYTES_PER_PIXEL)) = alpha
    End Sub
End Module
