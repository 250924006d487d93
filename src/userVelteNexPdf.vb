''' <summary>
''' Renders every PDF page at 1.5 times scale into a bitmap and stacks the bitmaps as picture boxes
''' in one scrolling column.
''' </summary>
Public Class userVelteNexPdf
    Inherits UserControl

    Public Sub New(ByVal FilePath As String)
        Dim Pages As New TableLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True, .ColumnCount = 1, .Parent = Me}
        Using Reader = Docnet.Core.DocLib.Instance.GetDocReader(FilePath, New Docnet.Core.Models.PageDimensions(1.5))
            For i = 0 To Reader.GetPageCount() - 1
                Using Page = Reader.GetPageReader(i)
                    Dim Bmp As New Bitmap(Page.GetPageWidth(), Page.GetPageHeight())
                    Dim Data = Bmp.LockBits(New Rectangle(Point.Empty, Bmp.Size), Imaging.ImageLockMode.WriteOnly, Bmp.PixelFormat)
                    ' The raw page image is copied straight into the locked pixel buffer, stride
                    ' times height bytes, so its layout is taken to match the bitmap's default
                    ' 32-bit format.
                    Runtime.InteropServices.Marshal.Copy(Page.GetImage(), 0, Data.Scan0, Data.Stride * Bmp.Height)
                    Bmp.UnlockBits(Data)
                    Pages.Controls.Add(New PictureBox With {.Image = Bmp, .Size = Bmp.Size, .BackColor = Color.White})
                End Using
            Next
        End Using
    End Sub
End Class
