Imports System.Drawing.Imaging
Imports System.IO

Public Class PreviewTest
    Inherits ProgramTest

    ''' <summary>A Preview window as Parse Raw Scan opens it.</summary>
    Private Shared Function ShowPreview(ByVal photo As Bitmap, ByVal day As Date) As PreviewForm
        Dim preview As New PreviewForm()
        preview.PictureBox1.Image = photo
        preview.DateTimePicker1.Value = day
        preview.PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
        preview.PictureBox1.Dock = DockStyle.Fill
        preview.Show()
        ' DoEvents lets the form finish showing, so the suggested file name and title that later
        ' tests read are in place before ShowPreview returns.
        Application.DoEvents()
        Return preview
    End Function

    ''' <summary>Flat grey with a large dark square and one-pixel specks on the grey.</summary>
    Private Shared Function DustyPhoto() As Bitmap
        Dim bmp As New Bitmap(300, 200, PixelFormat.Format24bppRgb)
        Dim g As Graphics = Graphics.FromImage(bmp)
        g.Clear(Color.FromArgb(200, 180, 160))
        ' The navy square covers x 100 to 199 and y 50 to 149, so grey at x 99 sits right beside
        ' navy at x 100.
        g.FillRectangle(Brushes.Navy, 100, 50, 100, 100)
        g.Dispose()
        ' Two lone specks, one black and one white, each fully surrounded by grey, so a small
        ' median window replaces them with grey.
        bmp.SetPixel(30, 30, Color.Black)
        bmp.SetPixel(250, 170, Color.White)
        Return bmp
    End Function

    <Fact>
    Public Sub MedianFilterTakesOutSpecksAndUndoBringsThemBack()
        Dim preview As PreviewForm = ShowPreview(DustyPhoto(), #12/15/2026#)

        preview.Button_MedianFilter.PerformClick()

        Dim filtered As Bitmap = DirectCast(preview.PictureBox1.Image, Bitmap)
        Assert.Equal(Color.FromArgb(200, 180, 160).ToArgb(), filtered.GetPixel(30, 30).ToArgb())
        Assert.Equal(Color.FromArgb(200, 180, 160).ToArgb(), filtered.GetPixel(250, 170).ToArgb())
        ' Navy at x 100 next to grey at x 99 shows the square's edge stays on the same column
        ' after filtering.
        Assert.Equal(Color.Navy.ToArgb(), filtered.GetPixel(100, 100).ToArgb())
        Assert.Equal(Color.FromArgb(200, 180, 160).ToArgb(), filtered.GetPixel(99, 100).ToArgb())
        ' Button1 is enabled once a filter has run; clicking it restores the unfiltered image,
        ' with the black speck back, and disables it again.
        Assert.True(preview.Button1.Enabled)

        preview.Button1.PerformClick()

        Assert.Equal(Color.Black.ToArgb(), DirectCast(preview.PictureBox1.Image, Bitmap).GetPixel(30, 30).ToArgb())
        Assert.False(preview.Button1.Enabled)
        preview.Close()
    End Sub

    <Fact>
    Public Sub RotateCropAndZoom()
        Dim photo As New Bitmap(2550, 3300, PixelFormat.Format24bppRgb)
        photo.SetPixel(0, 0, Color.Red)
        Dim preview As PreviewForm = ShowPreview(photo, #12/15/2026#)

        ' A clockwise turn of the 2550 by 3300 photo swaps width and height and moves the red
        ' top-left pixel to the top-right corner at x 3299; the counter-clockwise turn brings it
        ' back to 0, 0.
        preview.Button_RotateCW.PerformClick()
        Assert.Equal(New Size(3300, 2550), preview.PictureBox1.Image.Size)
        Assert.Equal(Color.Red.ToArgb(), DirectCast(preview.PictureBox1.Image, Bitmap).GetPixel(3299, 0).ToArgb())
        preview.Button_RotateCCW.PerformClick()
        Assert.Equal(Color.Red.ToArgb(), DirectCast(preview.PictureBox1.Image, Bitmap).GetPixel(0, 0).ToArgb())

        preview.Button_Crop.PerformClick()
        ' Crop trims this plain photo from 2550 by 3300 to 2540 by 3286, 10 columns and 14 rows
        ' fewer.
        Assert.Equal(New Size(2540, 3286), preview.PictureBox1.Image.Size)

        preview.RadioButton1.Checked = True
        ' At one-to-one the PictureBox takes the cropped image's own size and drops Fill docking.
        Assert.Equal(New Size(2540, 3286), preview.PictureBox1.Size)
        Assert.Equal(DockStyle.None, preview.PictureBox1.Dock)
        ' Calls Control's protected OnMouseDown and OnMouseMove by reflection, since a test cannot
        ' raise those events from outside.
        Dim raise = Sub(name As String, e As MouseEventArgs) GetType(Control).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(preview.PictureBox1, New Object() {e})
        raise("OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 100, 100, 0))
        raise("OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 50, 60, 0))
        ' A drag of 50 left and 40 up scrolls the view 50 right and 40 down, which
        ' AutoScrollPosition reports as negatives, -50, -40.
        Assert.Equal(New Point(-50, -40), preview.Panel1.AutoScrollPosition)
        preview.RadioButton2.Checked = True
        Assert.Equal(DockStyle.Fill, preview.PictureBox1.Dock)
        preview.Close()
    End Sub

    <Fact>
    Public Sub SaveWritesTheNextFreeNameUnderMyPictures()
        Dim folder As String = Path.Combine(Pictures, "2026", "12-December")
        Dim first As PreviewForm = ShowPreview(DustyPhoto(), #12/15/2026#)
        ' The suggested name is relative to My Pictures: year folder, numbered month folder, then
        ' the day and a four-digit counter starting at 0001.
        Assert.Equal(Path.Combine("2026", "12-December", "2026-12-15_0001.png"), first.TextBox1.Text)
        first.Button_MedianFilter.PerformClick()

        Dim messages As List(Of String) = AnswerMessages("Yes")
        first.OK_Button.PerformClick()

        ' The confirmation still warns about crop and date, neither of which was changed, and
        ' saving goes ahead only after Yes.
        Assert.Equal({"No crop performed." & vbNewLine & "No date selected." & vbNewLine & "Are you sure you want to save this image?"}, messages)
        Using saved As New Bitmap(Path.Combine(folder, "2026-12-15_0001.png"))
            Assert.Equal(Color.FromArgb(200, 180, 160).ToArgb(), saved.GetPixel(30, 30).ToArgb())
        End Using
        Assert.Equal(#12/15/2026#, Global.SpeedUpScanner.My.Globals.g_targetDate)

        Dim second As PreviewForm = ShowPreview(DustyPhoto(), #12/15/2026#)
        ' With 0001 now on disk, the next preview of the same day is offered 0002, shown as the
        ' full path in its title.
        Assert.Equal(Path.Combine(folder, "2026-12-15_0002.png"), second.Text)
        second.Close()
    End Sub

    <Fact>
    Public Sub EmptyNameIsRefusedAndNoOrAFailedSaveGoesBack()
        Dim preview As PreviewForm = ShowPreview(DustyPhoto(), #1/3/2025#)

        Dim messages As List(Of String) = AnswerMessages("No")
        preview.OK_Button.PerformClick()
        Assert.Single(messages)
        Assert.True(preview.Visible)

        preview.TextBox1.Text = ""
        messages = AnswerMessages("Yes", "OK")
        preview.OK_Button.PerformClick()

        Assert.Equal("Invalid image name", messages(1))
        Assert.False(Directory.Exists(Path.Combine(Pictures, "2025")))

        ' A file where the year folder should be makes the save fail.
        Directory.CreateDirectory(Pictures)
        File.WriteAllText(Path.Combine(Pictures, "2025"), "")
        preview.TextBox1.Text = "2025"
        messages = AnswerMessages("Yes", "OK")
        preview.OK_Button.PerformClick()

        ' With a file named 2025 where the year folder belongs, the save fails and its error is
        ' the second box; the window stays open and the target date is not taken from this
        ' preview.
        Assert.Equal(2, messages.Count)
        Assert.True(preview.Visible)
        Assert.NotEqual(#1/3/2025#, Global.SpeedUpScanner.My.Globals.g_targetDate)
        preview.Close()
    End Sub

    <Fact>
    Public Sub OneToOneShowsThePhotoOnScreen()
        Dim form As Form1 = StartProgram()
        OpenScan(form, MakeScan(New Rectangle(150, 150, 1000, 800)))
        form.ParseRawScanToolStripMenuItem.PerformClick()
        Dim preview As PreviewForm = DirectCast(form.ActiveMdiChild, PreviewForm)

        preview.RadioButton1.Checked = True
        Application.DoEvents()

        ' Reads one real screen pixel five pixels inside the PictureBox, far from the centred demo
        ' stamp; at one-to-one it must be the photo's steel blue, so the photo is actually drawn.
        Using screen As New Bitmap(1, 1)
            Using g As Graphics = Graphics.FromImage(screen)
                g.CopyFromScreen(preview.PictureBox1.PointToScreen(New Point(5, 5)), Point.Empty, screen.Size)
            End Using
            Assert.Equal(Color.SteelBlue.ToArgb(), screen.GetPixel(0, 0).ToArgb())
        End Using
        form.Close()
    End Sub
End Class
