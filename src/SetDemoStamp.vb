''' <summary>
''' Demo mode of the licence check: until My.Settings.LicenseKey holds a key that
''' CheckLicenseKey accepts, every parsed photo carries a demo mark.
''' </summary>
Module SetDemoStamp

    ''' <summary>
    ''' Draws DEMO in large letters across the bitmap, in place, unless the stored key is accepted.
    ''' </summary>
    Public Sub ApplyStamp(ByVal bmp As Bitmap)
        If CheckLicenseKey.IsCorrectLicenseKey(My.Settings.LicenseKey) Then
            Return
        End If

        Dim g As Graphics = Graphics.FromImage(bmp)
        ' The letters span about half the photo's width, whatever its size.
        Dim font As New Font(FontFamily.GenericSansSerif, Math.Max(bmp.Width, 8) / 5.0F, FontStyle.Bold, GraphicsUnit.Pixel)
        Dim format As New StringFormat()
        format.Alignment = StringAlignment.Center
        format.LineAlignment = StringAlignment.Center
        Dim brush As New SolidBrush(Color.FromArgb(160, Color.Red))
        g.DrawString("DEMO", font, brush, New RectangleF(0, 0, bmp.Width, bmp.Height), format)
        brush.Dispose()
        format.Dispose()
        font.Dispose()
        g.Dispose()
    End Sub

End Module
