Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

''' <summary>
''' Stand-in for the outside resampling library that pictureedit.PicResample calls for high quality.
''' Resample scales with a separable triangle filter whose width grows with the reduction, so every
''' source pixel under a target pixel is averaged in.
''' </summary>
Public Class ResamplingService

    Public Function Resample(ByVal Source As Bitmap, ByVal Width As Integer, ByVal Height As Integer) As Bitmap
        Dim sw As Integer = Source.Width
        Dim sh As Integer = Source.Height
        Dim pixels() As Integer = ReadPixels(Source)

        ' Horizontal pass: sw x sh to Width x sh, four channels (B, G, R, A) per pixel.
        Dim rows(Width * sh * 4 - 1) As Single
        For x As Integer = 0 To Width - 1
            Dim taps As Dictionary(Of Integer, Single) = Weights(x, sw, Width)
            For y As Integer = 0 To sh - 1
                For Each tap As KeyValuePair(Of Integer, Single) In taps
                    Dim p As Integer = pixels(y * sw + tap.Key)
                    For c As Integer = 0 To 3
                        rows((y * Width + x) * 4 + c) += tap.Value * ((p >> (8 * c)) And &HFF)
                    Next
                Next
            Next
        Next

        ' Vertical pass: Width x sh to Width x Height.
        Dim result(Width * Height - 1) As Integer
        For y As Integer = 0 To Height - 1
            Dim taps As Dictionary(Of Integer, Single) = Weights(y, sh, Height)
            For x As Integer = 0 To Width - 1
                Dim sum(3) As Single
                For Each tap As KeyValuePair(Of Integer, Single) In taps
                    For c As Integer = 0 To 3
                        sum(c) += tap.Value * rows((tap.Key * Width + x) * 4 + c)
                    Next
                Next
                Dim p As Integer = 0
                For c As Integer = 0 To 3
                    p = p Or (CInt(Math.Max(0, Math.Min(255, Math.Round(sum(c))))) << (8 * c))
                Next
                result(y * Width + x) = p
            Next
        Next

        Dim target As New Bitmap(Width, Height, PixelFormat.Format32bppArgb)
        Dim data As BitmapData = target.LockBits(New Rectangle(0, 0, Width, Height), ImageLockMode.WriteOnly, PixelFormat.Format32bppArgb)
        Marshal.Copy(result, 0, data.Scan0, result.Length)
        target.UnlockBits(data)
        Return target
    End Function

    ''' <summary>
    ''' Source indices and normalised weights for target position Index, with a filter radius of one
    ''' source pixel when enlarging and one target pixel (in source units) when reducing.
    ''' </summary>
    Private Function Weights(ByVal Index As Integer, ByVal SourceSize As Integer, ByVal TargetSize As Integer) As Dictionary(Of Integer, Single)
        Dim scale As Double = SourceSize / TargetSize
        Dim radius As Double = Math.Max(1.0, scale)
        Dim center As Double = (Index + 0.5) * scale - 0.5
        Dim taps As New Dictionary(Of Integer, Single)
        Dim total As Double = 0
        For j As Integer = CInt(Math.Floor(center - radius)) To CInt(Math.Ceiling(center + radius))
            Dim w As Double = 1 - Math.Abs(j - center) / radius
            If w <= 0 Then Continue For
            Dim k As Integer = Math.Max(0, Math.Min(SourceSize - 1, j))
            If taps.ContainsKey(k) Then taps(k) += CSng(w) Else taps(k) = CSng(w)
            total += w
        Next
        For Each k As Integer In New List(Of Integer)(taps.Keys)
            taps(k) = CSng(taps(k) / total)
        Next
        Return taps
    End Function

    Private Function ReadPixels(ByVal Source As Bitmap) As Integer()
        Dim pixels(Source.Width * Source.Height - 1) As Integer
        Dim data As BitmapData = Source.LockBits(New Rectangle(0, 0, Source.Width, Source.Height), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb)
        Marshal.Copy(data.Scan0, pixels, 0, pixels.Length)
        Source.UnlockBits(data)
        Return pixels
    End Function
End Class
