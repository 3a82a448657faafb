Public Class RawScanForm

    Private Sub SourceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub RawScanForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The form owns the shown image and frees it on close; one must be assigned, and callers
        ' must not reuse it. Mono disposes an MDI child before FormClosed, so it is freed on
        ' FormClosing.
        PictureBox1.Image.Dispose()


    End Sub

    Private Sub RawScanForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Function GetChunk(ByVal bmp As Image, ByVal srcRect As Rectangle) As Bitmap
        Dim bmpImage As New Bitmap(srcRect.Width, srcRect.Height, Imaging.PixelFormat.Format24bppRgb)
        Dim g As Graphics = Graphics.FromImage(bmpImage)
        ' Pixel units keep a 1:1 copy; the 24bpp target drops any alpha.
        g.DrawImage(bmp, New Rectangle(0, 0, srcRect.Width, srcRect.Height), srcRect, GraphicsUnit.Pixel)
        g.Dispose()
        Return bmpImage
    End Function
End Class
