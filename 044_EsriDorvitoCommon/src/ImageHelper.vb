Imports System.Drawing
Imports System.Reflection
''' <summary>Image related helper methods.</summary>
Public Class ImageHelper

    ''' <summary>Load an embedded image</summary>
    ''' <param name="sBitmapName">Format for sBitmapName is: "Namespace" + "." + "embedded image name"</param>
    Public Shared Function GetBitmap(ByVal sBitmapName As String) As Bitmap
        ' The resource is looked up in the assembly that contains this helper, not the caller's,
        ' and the name is case-sensitive. An unknown name gives no stream, and the Bitmap
        ' constructor then throws.
        Return New System.Drawing.Bitmap(Assembly.GetExecutingAssembly().GetManifestResourceStream(sBitmapName))
    End Function

    Public Shared Function GetBitmapFromHBitmap(ByVal bmpPtr As Integer) As Bitmap
        If bmpPtr = 0 Then Return Nothing

        Try
            Dim bmp = Bitmap.FromHbitmap(New System.IntPtr(bmpPtr))
            ' Pixel (0,0) is taken as the background colour, so every pixel of that exact colour
            ' becomes transparent, including ones inside the image.
            bmp.MakeTransparent(bmp.GetPixel(0, 0)) 'set the background color to transparent
            Return bmp
        Catch ex As Exception
            ' Any failure, such as an invalid handle, returns Nothing, the same as a zero handle.
            Return Nothing
        End Try
    End Function

    ''' <summary>Compares two images to see if they are identical or not.</summary>
    ''' <param name="img1">The first image.</param>
    ''' <param name="img2">The second image.</param>
    Public Shared Function ImagesIdentical(ByVal img1 As Image, ByVal img2 As Image) As Boolean
        ' Two Nothing images count as identical, but Nothing against an image does not.
        If img1 Is Nothing And img2 Is Nothing Then Return True
        If img1 Is Nothing Then Return False
        If img2 Is Nothing Then Return False

        Dim bytImage1() As Byte = ImageToByte(img1)
        Dim bytImage2() As Byte = ImageToByte(img2)

        If bytImage1.Length <> bytImage2.Length Then
            Return False
        End If

        For i As Integer = 0 To bytImage1.Length - 1
            If bytImage1(i) <> bytImage2(i) Then
                Return False
            End If
        Next i

        Return True
    End Function

    ''' <summary>Converts an image into a byte array.</summary>
    ''' <param name="img">The image to convert.</param>
    Private Shared Function ImageToByte(ByVal img As Image) As Byte()
        Dim ms As IO.MemoryStream = New IO.MemoryStream()
        Dim bytImage() As Byte

        'in order to convert the image for both bitmap and metafile, save it as png format
        img.Save(ms, System.Drawing.Imaging.ImageFormat.Png)
        ms.Close()

        ' MemoryStream.ToArray still returns the buffer after Close, so the bytes are read after
        ' the stream is closed.
        bytImage = ms.ToArray
        ms.Dispose()

        Return bytImage
    End Function
End Class
