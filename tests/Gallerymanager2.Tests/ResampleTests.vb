Imports Gallerymanager2

''' <summary>
''' A 40x20 image, red on the left half and blue on the right, is shrunk to 10x5 with high quality
''' on.
''' </summary>
Public Class ResampleTests
    <Fact>
    Public Sub HighQualityResizeAveragesTheSource()
        Dim source As New Bitmap(40, 20)
        For x As Integer = 0 To 39
            For y As Integer = 0 To 19
                source.SetPixel(x, y, If(x < 20, Color.Red, Color.Blue))
            Next
        Next

        Dim result As Bitmap = pictureedit.PicResample(source, 10, 5, True)

        Assert.Equal(New Size(10, 5), result.Size)
        Assert.Equal(Color.Red.ToArgb, result.GetPixel(0, 2).ToArgb)
        Assert.Equal(Color.Blue.ToArgb, result.GetPixel(9, 2).ToArgb)
        ' At a 4:1 scale, column 5 starts at source column 20, where blue begins, so only an
        ' averaging filter gives it red as well.
        Dim edge As Color = result.GetPixel(5, 2)
        Assert.True(edge.R > 0 And edge.B > 0, "the pixels at the border mix both colours")
    End Sub
End Class
