''' <summary>
''' ImageListUtilities is a class that holds static methods that should be useful when working with ImageList objects
''' in .NET Windows applications. Currently, creating transparent and semi-transparent images is addressed by this class.
''' </summary>
Public Class ImageListUtilities

   ''' <summary>
   ''' Sets a bitmap as transparent where the pixel at 0,0 is the transparent color
   ''' </summary>
   ''' <param name="img">The bitmap to be changed to a transparent bitmap</param>
   ''' <remarks>This method converts a Bitmap to transparent where the pixel at 0,0 is the transparent color.</remarks>
   Public Shared Sub SetBitmapBackgroundTransparent(ByRef img As Image)
	  SetBitmapBackgroundTransparent(img, New Point(0, 0))
   End Sub

   ''' <summary>
   ''' Sets a bitmap as transparent where the pixel at a user defined location is the transparent color.
   ''' </summary>
   ''' <param name="img">The bitmap to be changed to a transparent bitmap</param>
   ''' <param name="UsePixel">A Point structure used as the transparent pixel</param>
   ''' <remarks>This method converts a Bitmap to transparent where the user can use a Point structure to define the transparent pixel.</remarks>
   Public Shared Sub SetBitmapBackgroundTransparent(ByRef img As Image, ByVal UsePixel As Point)

	  ' Only exact Bitmap instances are changed; other Image types, such as metafiles, are
	  ' left as they are.
	  If img.GetType Is GetType(Bitmap) Then
		 ' Any failure, such as a pixel point outside the bitmap, is swallowed and leaves the
		 ' image unchanged.
		 Try
			Dim bmp As Bitmap = img
			bmp.MakeTransparent(bmp.GetPixel(UsePixel.X, UsePixel.Y))
		 Catch ex As Exception

		 End Try
	  End If
   End Sub

   ''' <summary>
   ''' Sets all the bitmaps in the ImageList where the pixel at 0,0 is the transparent color
   ''' </summary>
   ''' <param name="imgList">The imagelist to be changed to one whose Bitmap members are now transparent bitmaps</param>
   ''' <remarks>This method converts a Bitmap to transparent where the pixel at 0,0 is the transparent color.</remarks>
   Public Shared Sub SetBitmapBackgroundTransparent(ByVal imgList As ImageList)
	  SetBitmapBackgroundTransparent(imgList, New Point(0, 0))
   End Sub

   ''' <summary>
   ''' Sets all the bitmaps in the ImageList whose pixel at a user defined location is the transparent color.
   ''' </summary>
   ''' <param name="imgList">The imagelist to be changed to a transparent bitmap</param>
   ''' <param name="UsePixel">A Point structure used as the transparent pixel</param>
   ''' <remarks>This method converts a Bitmap to transparent where the user can use a Point structure to define the transparent pixel.</remarks>
   Public Shared Sub SetBitmapBackgroundTransparent(ByVal imgList As ImageList, ByVal UsePixel As Point)
	  Dim img As Image
	  If Not imgList.Images.Empty Then

		 Dim ilTemp As New ImageList()
		 ilTemp.ColorDepth = imgList.ColorDepth
		 ilTemp.ImageSize = imgList.ImageSize
		 For Each img In imgList.Images
			SetBitmapBackgroundTransparent(img, UsePixel)
			ilTemp.Images.Add(img)
		 Next
		 ' The list is cleared only after the loop so it is not emptied while being
		 ' enumerated, and clearing before the copy keeps one copy of each image.
		 imgList.Images.Clear()
		 CopyImages(ilTemp, imgList)
		 ilTemp.Images.Clear()
		 ilTemp.Dispose()
		 ilTemp = Nothing
	  End If
   End Sub

   ''' <summary>
   ''' Copies the ImageList Images from one ImageList to another
   ''' </summary>
   ''' <param name="Source">The ImageList to copy from</param>
   ''' <param name="Target">The ImageList to copy to</param>
   Public Shared Sub CopyImages(ByVal Source As ImageList, ByVal Target As ImageList)
	  Dim img As Image
	  ' Images are appended after any already in Target, so their indexes shift by Target's
	  ' earlier count.
	  For Each img In Source.Images
		 Target.Images.Add(img)
	 Next
  End Sub

	''' <summary>
	''' Adds an image to the imageList with the background of bitmap images being transparent
	''' </summary>
	''' <param name="imgList">The imageList that will contain the image.</param>
	''' <param name="img">The image to add to the imageList.</param>
	''' <returns>The index of the image.</returns>
	''' <example>
	''' <code lang="C#">
	''' ImageList imgList = new ImageList();
	''' Image img = controls.Properties.Resources.Bitmap1;
	''' ImageIndex = ImageListUtilities.AddImageToList(imgList,img);
	''' </code>
	''' </example>
	''' <example>
	''' <code lang="VB.NET">
	''' Dim imgList As New ImageList
	''' Dim img As Image = controls.Properties.Resources.Bitmap1
	''' ImageIndex = ImageListUtilities.AddImageToList(imgList,img)
	''' </code>
	''' </example>
	Public Shared Function AddImageToList(ByVal imgList As ImageList, ByVal img As Image) As Integer
		Dim c As Color = imgList.TransparentColor
		' Only a list still holding the named Transparent colour takes the first bitmap's
		' top-left pixel as its transparent colour, so later calls keep that colour.
		If System.String.Compare(imgList.TransparentColor.ToString, "Color [Transparent]") = 0 Then
			If TypeOf img Is Bitmap Then
				Dim bmp As Bitmap = img
				c = bmp.GetPixel(0, 0)
				imgList.TransparentColor = c
			End If
		End If
		If TypeOf img Is Bitmap Then
			Dim bmp As Bitmap = img
			' A bitmap whose corner differs from the list colour is added with its own corner
			' colour as the mask.
			If Not bmp.GetPixel(0, 0).Equals(c) Then
				imgList.Images.Add(img, bmp.GetPixel(0, 0))
			Else
				imgList.Images.Add(img)
			End If
		Else
			imgList.Images.Add(img)
		End If
		' Add appends at the end, so the last index is the new image's.
		Return imgList.Images.Count() - 1
	End Function

End Class
