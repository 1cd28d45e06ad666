' Image helpers for resizing, thumbnails, rotation and JPEG saving on GDI+ bitmaps. Resizing
' either draws the source into a new bitmap with bicubic interpolation or hands it to a
' ResamplingService. Rotation changes the bitmap passed in, and file output goes through
' SystemPath.
Option Strict On
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.ComponentModel.Component
Imports Resample

Module pictureedit


    Public Function PicResample(ByVal SrcPicture As Bitmap, ByVal Width As Integer, ByVal Hight As Integer, Optional ByVal HighQuality As Boolean = False) As Bitmap
        If HighQuality = False Then
            Dim size As New Size(Width, Hight)
            Dim bm As New Bitmap(size.Width, size.Height)

            Dim g As Graphics = Graphics.FromImage(bm)

            Dim Attributes As New ImageAttributes
            ' Mirrored tiling makes bicubic sampling at the borders read reflected edge pixels
            ' instead of blending in empty area, which would leave a faint frame.
            Attributes.SetWrapMode(WrapMode.TileFlipXY)

            g.InterpolationMode = InterpolationMode.HighQualityBicubic

            ' Stretches the whole source rectangle into the target size, so the aspect ratio is
            ' not kept.
            g.DrawImage(SrcPicture, New Rectangle(New Point(0, 0), size), 0, 0, SrcPicture.Width, SrcPicture.Height, GraphicsUnit.Pixel, Attributes)

            g.Dispose()
            Attributes.Dispose()


            Return bm
        Else

            Dim service As New ResamplingService

            Return service.Resample(SrcPicture, Width, Hight)

        End If


    End Function

    Function Thumbnail_Proportional(ByVal b As Bitmap, ByVal w As Integer, ByVal h As Integer) As Bitmap


        ' A zero side is derived from the other to keep proportions. For a 400x200 bitmap with w=0
        ' and h=100, w becomes 100/200*400 = 200. Both zero keeps the original size.
        If w = 0 And h = 0 Then
            w = b.Size.Width
            h = b.Size.Height
        ElseIf w = 0 Then
            w = CInt(h / b.Size.Height * b.Size.Width)
        ElseIf h = 0 Then
            h = CInt(w / b.Size.Width * b.Size.Height)
        End If

        Return CType(b.GetThumbnailImage(w, h, Nothing, IntPtr.Zero), Bitmap)

    End Function

    Public Sub JPEGCompression(ByVal Image As Drawing.Image, ByVal OutPutFile As String, ByVal Quality As Integer)

        Dim JPEGCodec As Imaging.ImageCodecInfo() = Imaging.ImageCodecInfo.GetImageEncoders
        Dim JPEGParam As New Imaging.EncoderParameters(1)

        JPEGParam.Param(0) = New Imaging.EncoderParameter(Encoder.Quality, Quality)

        Image.Save(SystemPath(OutPutFile), JPEGCodec(1), JPEGParam)

    End Sub

    Public Function PicRotateLeft(ByVal SrcPicture As Bitmap) As Bitmap

        ' Rotates the passed bitmap in place, and the return value is that same instance.
        SrcPicture.RotateFlip(RotateFlipType.Rotate270FlipNone)
        Return SrcPicture

    End Function

    ''' <summary>
    ''' GDI+ and other programs (a browser) open files themselves, past the runtime's path mapping,
    ''' so the program's backslash paths reach them with the system's separator ("\" stays "\" on
    ''' Windows).
    ''' </summary>
    Public Function SystemPath(ByVal FilePath As String) As String
        Return FilePath.Replace("\"c, IO.Path.DirectorySeparatorChar)
    End Function

    Public Function PicRotateRight(ByVal SrcPicture As Bitmap) As Bitmap

        SrcPicture.RotateFlip(RotateFlipType.Rotate90FlipNone)
        Return SrcPicture

    End Function
End Module
