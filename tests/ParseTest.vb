''' <summary>
''' Exercises Parse Raw Scan end to end on MakeScan's coloured rectangles opened through OpenScan,
''' and calls Form1.FindEdges and TraceRectangleTop directly on a Form1 that is never shown, to pin
''' which marks count as photos, dividers or noise.
''' </summary>
Public Class ParseTest
    Inherits ProgramTest

    ''' <summary>
    ''' Keeps only PreviewForm children, in MdiChildren order, so the raw scan window, itself an MDI
    ''' child, does not shift the indexes used below.
    ''' </summary>
    Private Shared Function Previews(ByVal form As Form1) As List(Of PreviewForm)
        Dim list As New List(Of PreviewForm)
        For Each f As Form In form.MdiChildren
            If TypeOf f Is PreviewForm Then
                list.Add(DirectCast(f, PreviewForm))
            End If
        Next
        Return list
    End Function

    <Fact>
    Public Sub ParseOpensOnePreviewPerPhotoInReadingOrder()
        Dim form As Form1 = StartProgram()
        ' Two photos share the top band and the third lies below them, so reading order gives
        ' steel blue, firebrick, then forest green.
        OpenScan(form, MakeScan(New Rectangle(150, 150, 1000, 800), New Rectangle(1300, 150, 1100, 600), New Rectangle(150, 1100, 1400, 1900)))

        form.ParseRawScanToolStripMenuItem.PerformClick()

        Dim shown As List(Of PreviewForm) = Previews(form)
        Assert.Equal({New Size(1000, 800), New Size(1100, 600), New Size(1400, 1900)}, shown.ConvertAll(Function(p) p.PictureBox1.Image.Size))
        ' Firebrick, MakeScan's second colour, at pixel 0, 0 shows the second preview is cut from
        ' inside the middle photo rather than from white margin.
        Dim corner As Color = DirectCast(shown(1).PictureBox1.Image, Bitmap).GetPixel(0, 0)
        Assert.Equal(Color.Firebrick.ToArgb(), corner.ToArgb())
        Assert.Equal(Global.SpeedUpScanner.My.Globals.g_targetDate, shown(0).DateTimePicker1.Value)
        form.Close()
    End Sub

    <Fact>
    Public Sub UnlicensedParseStampsThePhoto()
        Dim form As Form1 = StartProgram()
        OpenScan(form, MakeScan(New Rectangle(150, 150, 1000, 800)))

        form.ToolStripButton1.PerformClick()

        Dim photo As Bitmap = DirectCast(Previews(form)(0).PictureBox1.Image, Bitmap)
        Dim stamped As Integer = 0
        ' Samples every tenth pixel of row 400, the vertical middle of this 800-row photo where
        ' the centred stamp falls: 100 samples, of which more than ten must not be plain steel
        ' blue.
        For x As Integer = 0 To photo.Width - 1 Step 10
            If photo.GetPixel(x, 400).ToArgb() <> Color.SteelBlue.ToArgb() Then stamped += 1
        Next
        Assert.True(stamped > 10, "no demo mark across the photo")
        form.Close()
    End Sub

    <Fact>
    Public Sub ParseWithoutScanSaysSo()
        Dim form As Form1 = StartProgram()
        Dim messages As List(Of String) = AnswerMessages("OK")

        form.ParseRawScanToolStripMenuItem.PerformClick()

        Assert.Equal({"No raw scan open."}, messages)
        Assert.Empty(form.MdiChildren)
        form.Close()
    End Sub

    <Fact>
    Public Sub StrayDotsAndBlankScansFindNoPhoto()
        Dim form As New Form1()
        Dim scan As Bitmap = MakeScan()
        Assert.Empty(form.FindEdges(scan))

        ' Ten dots on one sampled row are still a divider; an eleventh is not.
        For i As Integer = 0 To 9
            scan.SetPixel(500 + 5 * i, 1000, Color.Black)
        Next
        Assert.True(form.TraceRectangleTop(scan, New Rectangle(0, 1000, 2550, 10)))
        Assert.Empty(form.FindEdges(scan))
        ' The eleventh dot sits at x 550, just after the last of the ten at 545, and the same
        ' strip is then refused.
        scan.SetPixel(550, 1000, Color.Black)
        Assert.False(form.TraceRectangleTop(scan, New Rectangle(0, 1000, 2550, 10)))
        form.Dispose()
    End Sub

    <Fact>
    Public Sub PhotosSideBySideKeepTheirOwnHeightsAndEdges()
        Dim form As New Form1()
        Dim scan As Bitmap = MakeScan(New Rectangle(0, 0, 1200, 500), New Rectangle(1300, 60, 1250, 1400), New Rectangle(100, 1600, 900, 1700))
        ' Stray single pixels in the gap between the first two photos and above the third must
        ' leave all three found rectangles unchanged.
        scan.SetPixel(1250, 300, Color.Black)
        scan.SetPixel(600, 1550, Color.Black)

        ' The image's outermost rows and columns count as its border, not as photo.
        Assert.Equal({New Rectangle(1, 1, 1199, 499), New Rectangle(1300, 60, 1249, 1400), New Rectangle(100, 1600, 900, 1699)}, form.FindEdges(scan))
        form.Dispose()
    End Sub
End Class
