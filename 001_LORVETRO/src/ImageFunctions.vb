Imports System.Drawing
Imports System.Windows.Media.Imaging
Imports System.Net
Imports System.IO

Public Class ImageFunctions

    Public Shared Function ResizeImage(ByVal Image As Image, ByVal Width As Integer, ByVal Height As Integer) As Bitmap
        Dim ResultImage As New Bitmap(Width, Height)
        Dim ResultGraphics As Graphics = Graphics.FromImage(ResultImage)

        ResultGraphics.DrawImage(Image, New Rectangle(0, 0, Width, Height), 0, 0, Image.Width, Image.Height, GraphicsUnit.Pixel)
        ResultGraphics.Dispose()

        Return ResultImage
    End Function

    Public Shared Function ResizeImageWithoutStretching(ByVal Image As Image, ByVal Width As Integer, ByVal Height As Integer, ByVal BackgroundColor As Color) As Bitmap
        Dim ResultImage As New Bitmap(Width, Height)
        Dim ResultGraphics As Graphics = Graphics.FromImage(ResultImage)

        Using Background As New SolidBrush(BackgroundColor)
            ResultGraphics.FillRectangle(Background, 0, 0, Width, Height)
        End Using

        Dim ImageSize As Size = GetSize(Image, Width)

        If (ImageSize.Height > Height) Then ImageSize = GetSize(Image, Height)

        Dim ImageWidth As Integer = (Width - ImageSize.Width) / 2
        Dim ImageHeight As Integer = (Height - ImageSize.Height) / 2

        ResultGraphics.DrawImage(Image, New Rectangle(ImageWidth, ImageHeight, ImageSize.Width, ImageSize.Height), 0, 0, Image.Width, Image.Height, GraphicsUnit.Pixel)
        ResultGraphics.Dispose()

        Return ResultImage
    End Function

    Public Shared Function GetSize(ByVal Bitmap As Bitmap, ByVal MaxWidthOrHeight As Integer) As Size
        Dim ImageWidth As Integer = 0
        Dim ImageHeight As Integer = 0

        If (Bitmap.Width > Bitmap.Height) Then
            ImageWidth = MaxWidthOrHeight

            ImageHeight = Bitmap.Height / (Bitmap.Width / MaxWidthOrHeight)
        Else
            ImageHeight = MaxWidthOrHeight

            ImageWidth = Bitmap.Width / (Bitmap.Height / MaxWidthOrHeight)
        End If

        Return New Size(ImageWidth, ImageHeight)
    End Function

    Public Shared Function LoadImageFromUrl(ByRef URL As String) As Bitmap
        Dim Req As HttpWebRequest = WebRequest.Create(URL)
        Dim Response As HttpWebResponse = Req.GetResponse()
        Dim TempImage As Image

        Dim Memory As New MemoryStream
        Response.GetResponseStream().CopyTo(Memory)
        TempImage = Image.FromStream(Memory)

        Response.Close()

        Return TempImage
    End Function

    Public Shared Function LoadBitmapImageFromUrl(ByRef URL As String) As BitmapImage
        Return New BitmapImage(New Uri(URL))
    End Function

    Public Shared Function LoadBitmapImageFromFile(ByRef File As String) As BitmapImage
        Return New BitmapImage(New Uri(File))
    End Function

    Public Shared Function ResizeImageWithBorder(ByVal Image As Image, ByVal Width As Integer, ByVal Height As Integer, ByVal BorderWidth As Integer) As Bitmap
        Dim ResultImage As New Bitmap(Width, Height)
        Dim ResultGraphics As Graphics = Graphics.FromImage(ResultImage)

        ResultGraphics.DrawImage(Image, New Rectangle(BorderWidth, BorderWidth, Width - (2 * BorderWidth), Height - (2 * BorderWidth)), 0, 0, Image.Width, Image.Height, GraphicsUnit.Pixel)
        ResultGraphics.Dispose()

        Return ResultImage
    End Function

    <Runtime.InteropServices.DllImport("gdi32.dll")>
    Private Shared Function DeleteObject(ByVal hObject As IntPtr) As Boolean
    End Function

    Public Shared Function ConvertHBitmapToImage(ByVal Bitmap As System.Drawing.Bitmap) As BitmapSource
        Dim RetVal As BitmapSource
        Dim HBitmap As IntPtr = Bitmap.GetHbitmap()

        RetVal = System.Windows.Interop.Imaging.CreateBitmapSourceFromHBitmap(HBitmap, IntPtr.Zero, System.Windows.Int32Rect.Empty, BitmapSizeOptions.FromEmptyOptions())
        DeleteObject(HBitmap)

        Return RetVal
    End Function

End Class
