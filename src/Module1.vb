' Loads an image, draws it into a 300-pixel-wide copy with the height scaled to keep the aspect
' ratio, and saves that copy as a JPEG at quality 100; GetEncoder returns the codec whose FormatID
' matches the requested format.
Imports System.Drawing.Imaging
Module Module1

    Sub SaveImage(ByRef width As Integer, ByRef imgPath As String, ByRef imgName As String, ByVal pathOut As String)
        Dim imgFile As Image = Image.FromFile(imgPath)
        ' Copying into a new Bitmap lets the loaded file be disposed, and so released, before the
        ' resize runs.
        Dim imgOld As New Bitmap(imgFile)
        imgFile.Dispose()

        Dim newWidth As Integer = 300
        ' "/" divides as floating point, then the result is rounded to Integer: a 1200x900 source
        ' gives 900 / (1200 / 300) = 225.
        Dim newHeight As Integer = imgOld.Height / (imgOld.Width / newWidth)

        Dim imgNew As New Bitmap(newWidth, newHeight)

        Dim graph As Graphics = Graphics.FromImage(imgNew)
        graph.InterpolationMode = Drawing2D.InterpolationMode.Default
        graph.DrawImage(imgOld, New Rectangle(0, 0, newWidth, newHeight))
        graph.Dispose()

        imgOld.Dispose()

        Dim jgpEncoder As ImageCodecInfo = GetEncoder(ImageFormat.Jpeg)
        Dim myEncoder As System.Drawing.Imaging.Encoder = System.Drawing.Imaging.Encoder.Quality
        Dim myEncoderParameters As New EncoderParameters(1)

        Dim myEncoderParameter As New EncoderParameter(myEncoder, 100L)
        myEncoderParameters.Param(0) = myEncoderParameter
        ' Folder and name are joined with no separator, so pathOut must already end with one.
        imgNew.Save(pathOut & imgName, jgpEncoder, myEncoderParameters)

        imgNew.Dispose()
        myEncoderParameter.Dispose()
        myEncoderParameters.Dispose()
    End Sub

    Public Function GetEncoder(ByVal format As ImageFormat) As ImageCodecInfo

        Dim codecs As ImageCodecInfo() = ImageCodecInfo.GetImageDecoders()

        Dim codec As ImageCodecInfo
        For Each codec In codecs
            If codec.FormatID = format.Guid Then
                Return codec
            End If
        Next codec
        ' Nothing when no codec matches.
        Return Nothing

    End Function

End Module
