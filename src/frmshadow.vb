Public Class frmshadow

    ''' <summary>
    ''' Sizes the window to the bitmap and shows it with each pixel's alpha scaled by
    ''' opacity/255, where opacity is the slider's 10..255.
    ''' </summary>
    Public Sub SelectBitmap(ByVal bitmap As Bitmap, ByVal opacity As Integer)
        Dim shown As New Bitmap(bitmap.Width, bitmap.Height)
        Dim matrix As New Imaging.ColorMatrix()
        matrix.Matrix33 = CSng(opacity / 255)
        Dim attributes As New Imaging.ImageAttributes()
        attributes.SetColorMatrix(matrix)
        Dim graph As Graphics = Graphics.FromImage(shown)
        graph.DrawImage(bitmap, New Rectangle(0, 0, bitmap.Width, bitmap.Height), 0, 0, bitmap.Width, bitmap.Height, GraphicsUnit.Pixel, attributes)
        graph.Dispose()
        attributes.Dispose()

        Me.Size = bitmap.Size
        Dim old As Image = Me.BackgroundImage
        Me.BackgroundImage = shown
        If old IsNot Nothing Then old.Dispose()
    End Sub
End Class
