Imports System.IO

''' <summary>
''' Makes cursors from bitmaps, such as the drag image of a clip.
''' </summary>
Friend NotInheritable Class CursorFactory

    ''' <summary>
    ''' A cursor file holds at most 255 pixels in each direction (a larger size is written as 0).
    ''' </summary>
    Private Const MaxCursorSize As Integer = 255

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Makes a cursor showing the bitmap, with its hot spot at (hotX, hotY). The bitmap is written
    ''' as a 32-bit cursor file and loaded from it, so transparent pixels stay transparent. A bitmap
    ''' larger than a cursor can be is scaled down, and the hot spot with it.
    ''' </summary>
    Public Shared Function CreateCursor(ByVal bmp As Bitmap, ByVal hotX As Integer, ByVal hotY As Integer) As Cursor
        Dim scale As Double = Math.Min(1.0, MaxCursorSize / Math.Max(bmp.Width, bmp.Height))
        Dim w As Integer = Math.Max(1, CInt(Math.Floor(bmp.Width * scale)))
        Dim h As Integer = Math.Max(1, CInt(Math.Floor(bmp.Height * scale)))
        Dim image As Bitmap = If(scale < 1.0, New Bitmap(bmp, w, h), bmp)
        Try
            Dim maskStride As Integer = ((w + 31) \ 32) * 4
            Dim mask(maskStride * h - 1) As Byte
            Dim dibSize As Integer = 40 + w * h * 4 + mask.Length

            Dim ms As New MemoryStream()
            Dim writer As New BinaryWriter(ms)
            ' Header: reserved, type 2 (cursor), one image.
            writer.Write(CShort(0))
            writer.Write(CShort(2))
            writer.Write(CShort(1))
            ' Directory entry: size, no palette, hot spot, image size and offset.
            writer.Write(CByte(w))
            writer.Write(CByte(h))
            writer.Write(CByte(0))
            writer.Write(CByte(0))
            writer.Write(CShort(Math.Min(w - 1, CInt(hotX * scale))))
            writer.Write(CShort(Math.Min(h - 1, CInt(hotY * scale))))
            writer.Write(dibSize)
            writer.Write(22)
            ' BITMAPINFOHEADER: the height counts the colour rows and the mask rows.
            writer.Write(40)
            writer.Write(w)
            writer.Write(h * 2)
            writer.Write(CShort(1))
            writer.Write(CShort(32))
            writer.Write(0)
            writer.Write(dibSize - 40)
            writer.Write(0)
            writer.Write(0)
            writer.Write(0)
            writer.Write(0)
            ' Rows run bottom-up; a fully transparent pixel is also set in the AND mask.
            For y As Integer = h - 1 To 0 Step -1
                For x As Integer = 0 To w - 1
                    Dim c As Color = image.GetPixel(x, y)
                    writer.Write(c.ToArgb())
                    If c.A = 0 Then
                        Dim i As Integer = (h - 1 - y) * maskStride + x \ 8
                        mask(i) = CByte(mask(i) Or (&H80 >> (x Mod 8)))
                    End If
                Next
            Next
            writer.Write(mask)
            writer.Flush()
            ms.Position = 0
            Return New Cursor(ms)
        Finally
            If image IsNot bmp Then image.Dispose()
        End Try
    End Function

End Class
