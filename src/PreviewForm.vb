' Shows a scanned image in PictureBox1 so it can be rotated, cropped and median-filtered, then
' saves it as PNG under a date-based path in the user's Pictures folder. Each edit builds a new
' image and disposes the old one. The median filter instead keeps the old one for a single undo.
' The date picker drives UpdateFileName, which puts the absolute target path in the form caption
' and a relative path in TextBox1. OK_Button_Click later saves to that caption path and stores the
' picked date in a global. Three flags record whether a crop, a filter and a date selection
' happened, and OK asks for confirmation when any is missing.
Imports System.IO
Imports System.Drawing.Imaging
Public Class PreviewForm
    ''' <summary>
    ''' Image shown before the last median filter, or Nothing when there is nothing to undo; Button1
    ''' is enabled when this is set and disabled when undo consumes it.
    ''' </summary>
    Dim m_undoBmp As Bitmap
    ''' <summary>
    ''' Mouse position at the press, in picture box coordinates; drags measure their offset from it.
    ''' </summary>
    Dim m_startPanPoint As Point
    ''' <summary>
    ''' Set by the median filter and read only by OK; an undo does not clear it.
    ''' </summary>
    Dim m_didMedianFilter As Boolean
    Dim m_didCrop As Boolean
    Dim m_fileNameChanges As Integer
    Dim m_didSelectDate As Boolean

    Public Sub New()
        InitializeComponent()
        ' The median filter handler has no Handles clause, so it is attached here.
        AddHandler Button_MedianFilter.Click, AddressOf Button_MedianFilter_Click
    End Sub

    Private Sub PreviewForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Recomputing on each activation lets files saved since the last visit push the counter to
        ' the next free number.
        UpdateFileName()
    End Sub

    Private Sub Button_RotateCCW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_RotateCCW.Click
        ' libgdiplus crashes when rotating a 24-bit image that has been drawn, so a copy turns.
        Dim rotated As Image = DirectCast(PictureBox1.Image.Clone(), Image)
        ' A quarter turn swaps width and height, e.g. 1200x800 becomes 800x1200.
        rotated.RotateFlip(RotateFlipType.Rotate270FlipNone)
        ' The old image is disposed only after the clone exists, because Clone reads from it.
        PictureBox1.Image.Dispose()
        PictureBox1.Image = rotated
        PictureBox1.Refresh()
    End Sub

    Private Sub Button_RotateCW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_RotateCW.Click
        ' libgdiplus crashes when rotating a 24-bit image that has been drawn, so a copy turns.
        Dim rotated As Image = DirectCast(PictureBox1.Image.Clone(), Image)
        rotated.RotateFlip(RotateFlipType.Rotate90FlipNone)
        PictureBox1.Image.Dispose()
        PictureBox1.Image = rotated
        PictureBox1.Refresh()
    End Sub

    ''' <summary>
    ''' Trims a centred border of 7 px from each end of the longer side and 5 px from each end of
    ''' the shorter one; a square takes the Else branch. A 1000x700 image becomes 986x690, and a
    ''' 700x1000 image becomes 690x986. An image too small for the margins gives a zero or negative
    ''' size, which the Bitmap constructor rejects.
    ''' </summary>
    Private Sub Button_Crop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Crop.Click

        Dim h_margin As Integer = 7
        Dim v_margin As Integer = 5
        Dim crop_size As Size = PictureBox1.Image.Size
        Dim cbmp As Bitmap
        Dim g As Graphics

        ' Erase a bit more from the horizontal margin
        If crop_size.Width > crop_size.Height Then
            crop_size.Width = crop_size.Width - 2 * h_margin
            crop_size.Height = crop_size.Height - 2 * v_margin
        Else
            crop_size.Width = crop_size.Width - 2 * v_margin
            crop_size.Height = crop_size.Height - 2 * h_margin
        End If

        ' The result is always 24-bit RGB whatever the source format, so any alpha channel is
        ' lost.
        cbmp = New Bitmap(crop_size.Width, crop_size.Height, Imaging.PixelFormat.Format24bppRgb)

        g = Graphics.FromImage(cbmp)

        ' Source and destination rectangles have equal size, so pixels copy 1:1; integer division
        ' centres the window, e.g. (1000 - 986) \ 2 = 7.
        g.DrawImage(PictureBox1.Image, New Rectangle(0, 0, _
               cbmp.Width, cbmp.Height), _
               New Rectangle((PictureBox1.Image.Width - crop_size.Width) \ 2, (PictureBox1.Image.Height - crop_size.Height) \ 2, _
               crop_size.Width, crop_size.Height), _
               GraphicsUnit.Pixel)

        PictureBox1.Image.Dispose()
        PictureBox1.Image = cbmp
        PictureBox1.Refresh()
        g.Dispose()
        m_didCrop = True
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim warning As String = ""
        If Not m_didCrop Then
            warning &= "No crop performed." & vbNewLine
        End If
        If Not m_didMedianFilter Then
            warning &= "No median cut performed." & vbNewLine
        End If
        If Not m_didSelectDate Then
            warning &= "No date selected." & vbNewLine
        End If
        ' Answering No returns before anything is saved and leaves the form open.
        If warning <> "" Then
            If MessageBox.Show(warning & "Are you sure you want to save this image?", "What?", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                Return
            End If
        End If

        If TextBox1.Text = "" Then
            MessageBox.Show("Invalid image name", "Error", MessageBoxButtons.OK)
        Else
            Try
                ' The caption holds the absolute path built by UpdateFileName, so the year and
                ' month folders are created here when missing.
                Dim fileInfo As New FileInfo(Me.Text)
                If Not My.Computer.FileSystem.DirectoryExists(fileInfo.DirectoryName) Then
                    My.Computer.FileSystem.CreateDirectory(fileInfo.DirectoryName)
                End If
                If My.Computer.FileSystem.FileExists(Me.Text) Then
                    ' Declining the overwrite saves nothing, but execution still continues to set
                    ' the global date and close.
                    If MessageBox.Show("File already exists - do you want to overwrite it?", "ScanFool", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        PictureBox1.Image.Save(Me.Text, ImageFormat.Png)
                    End If
                Else
                    PictureBox1.Image.Save(Me.Text, ImageFormat.Png)
                End If
            Catch ex As Exception
                ' A failed save keeps the form open with its image and leaves the date unchanged.
                MsgBox(ex.Message)
                Return
            End Try

            ' Set global date
            My.Globals.g_targetDate = DateTimePicker1.Value

            ' Done!
            Me.Close()
        End If
    End Sub

    Private Sub DateTimePicker1_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.DropDown
        ' Opening the calendar counts as a selection even if the value stays the same; changing
        ' the value without the drop-down does not set this.
        m_didSelectDate = True
    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        UpdateFileName()
    End Sub

    ''' <summary>
    ''' Builds Pictures/YYYY/MM-MonthName/YYYY-MM-DD_NNNN.png, where NNNN is the first counter from
    ''' 0001 with no existing file. If _0001 and _0002 exist for the chosen day, the result ends in
    ''' _0003.png.
    ''' </summary>
    Public Sub UpdateFileName()

        ' Get new file name, based on date.
        Dim relative_dir As String = DateTimePicker1.Value.Year.ToString()
        Dim year_dir As String = relative_dir
        Dim month As Integer = DateTimePicker1.Value.Month
        ' MonthName returns the month name for the current culture, so folder names vary with the
        ' system language.
        Dim month_string As String = MonthName(month)
        Dim day As Integer = DateTimePicker1.Value.Day
        relative_dir = relative_dir & Path.DirectorySeparatorChar & month.ToString("d2") & "-" & month_string & Path.DirectorySeparatorChar
        Dim day_extension As Integer = 1
        Dim newFileName As String = year_dir & "-" & month.ToString("d2") & "-" & day.ToString("d2") & "_" & day_extension.ToString("d4") & ".png"
        Dim full_path As String = My.Computer.FileSystem.SpecialDirectories.MyPictures & Path.DirectorySeparatorChar & relative_dir & newFileName
        While My.Computer.FileSystem.FileExists(full_path)
            day_extension += 1
            newFileName = year_dir & "-" & month.ToString("d2") & "-" & day.ToString("d2") & "_" & day_extension.ToString("d4") & ".png"
            full_path = My.Computer.FileSystem.SpecialDirectories.MyPictures & Path.DirectorySeparatorChar & relative_dir & newFileName
        End While
        ' The caption is the save target used by OK; the text box only shows the part below
        ' Pictures.
        Me.Text = full_path
        TextBox1.Text = relative_dir & newFileName

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sorts the first array_size elements ascending in place by shifting each larger predecessor
    ''' one slot right until the held value fits; nine values need at most 36 shifts.
    ''' </summary>
    Private Sub InsertSort(ByVal arr As Integer(), ByVal array_size As Integer)
        Dim i As Integer
        For i = 1 To array_size - 1
            Dim j As Integer = i
            Dim b As Integer = arr(i)

            While j > 0 AndAlso arr(j - 1) > b
                arr(j) = arr(j - 1)
                j = j - 1
            End While
            arr(j) = b
        Next i
    End Sub

    ''' <summary>
    ''' Takes scanner dust out of the photo: each pixel gets, per colour channel, the middle value of
    ''' its 3 x 3 neighbourhood. The border pixels stay as they are. The image before the filter is
    ''' kept for one step of undo.
    ''' </summary>
    Private Sub Button_MedianFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The cast requires the shown image to be a Bitmap; rotate and crop results qualify.
        Dim src As Bitmap = DirectCast(PictureBox1.Image, Bitmap)
        Dim rect As New Rectangle(0, 0, src.Width, src.Height)
        Dim dst As New Bitmap(src.Width, src.Height, PixelFormat.Format24bppRgb)

        ' Locking as Format24bppRgb yields 3 bytes per pixel, and rows are addressed by stride
        ' because it can include padding past Width * 3.
        Dim srcData As BitmapData = src.LockBits(rect, ImageLockMode.ReadOnly, PixelFormat.Format24bppRgb)
        Dim stride As Integer = srcData.Stride
        Dim pixels(stride * src.Height - 1) As Byte
        System.Runtime.InteropServices.Marshal.Copy(srcData.Scan0, pixels, 0, pixels.Length)
        src.UnlockBits(srcData)

        ' The copy carries the border pixels and row padding over unchanged. Reads come only from
        ' pixels, so filtered values never feed their neighbours.
        Dim result As Byte() = DirectCast(pixels.Clone(), Byte())
        Dim arr(8) As Integer
        ' Images under 3 pixels in either dimension skip the loops and come out unchanged.
        For y As Integer = 1 To src.Height - 2
            For x As Integer = 1 To src.Width - 2
                For c As Integer = 0 To 2
                    Dim n As Integer = 0
                    For dy As Integer = -1 To 1
                        For dx As Integer = -1 To 1
                            arr(n) = pixels((y + dy) * stride + (x + dx) * 3 + c)
                            n += 1
                        Next
                    Next
                    InsertSort(arr, 9)
                    ' Index 4 of nine sorted values is the median; neighbours
                    ' 10,12,200,11,13,9,14,12,10 sort to 9,10,10,11,12,12,13,14,200, so a 200
                    ' speck becomes 12.
                    result(y * stride + x * 3 + c) = CByte(arr(4))
                Next
            Next
        Next

        Dim dstData As BitmapData = dst.LockBits(rect, ImageLockMode.WriteOnly, PixelFormat.Format24bppRgb)
        System.Runtime.InteropServices.Marshal.Copy(result, 0, dstData.Scan0, result.Length)
        dst.UnlockBits(dstData)

        ' The shown image becomes the undo step; an older one is dropped.
        If m_undoBmp IsNot Nothing Then
            m_undoBmp.Dispose()
        End If
        ' The source is not disposed here because it becomes the undo image; the picture box takes
        ' dst without disposing it.
        m_undoBmp = src
        Button1.Enabled = True
        m_didMedianFilter = True
        PictureBox1.Image = dst
        PictureBox1.Refresh()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Only one step of undo

        If m_undoBmp IsNot Nothing Then
            PictureBox1.Image.Dispose()
            ' A clone goes to the picture box so the undo bitmap can be disposed without freeing
            ' the shown image.
            PictureBox1.Image = DirectCast(m_undoBmp.Clone(), Bitmap)
            m_undoBmp.Dispose()
            m_undoBmp = Nothing
            Button1.Enabled = False
        End If
    End Sub

    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        m_startPanPoint = e.Location
    End Sub

    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            ' The drag distance is measured from the press point, and AutoScrollPosition reads
            ' back negative while it is set positive. Scrolled to 100 (reads -100), a 20 px drag
            ' left sets 20 - (-100) = 120.
            Dim deltaX As Integer = m_startPanPoint.X - e.X
            Dim deltaY As Integer = m_startPanPoint.Y - e.Y
            Panel1.AutoScrollPosition = New Point(deltaX - Panel1.AutoScrollPosition.X, _
               deltaY - Panel1.AutoScrollPosition.Y)
        End If
    End Sub

    Private Sub PictureBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        ' Under Mono, cairo keeps the unscaled 1:1 image in a shared-memory copy until the Graphics
        ' is flushed, and without this the flush comes after the buffer is copied to the window.
        e.Graphics.Flush()
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged

        If RadioButton1.Checked Then
            ' Actual-size mode sizes the box to the image so the panel scrolls. The other mode
            ' fills the panel and scales the image to fit.
            PictureBox1.SizeMode = PictureBoxSizeMode.AutoSize
            PictureBox1.Size = PictureBox1.Image.Size
            PictureBox1.Dock = DockStyle.None
        Else
            PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
            PictureBox1.Dock = DockStyle.Fill
        End If

        ' Resetting the location puts the box back at the panel's top-left after a mode switch.
        PictureBox1.Location = New Point(0, 0)
        PictureBox1.Refresh()

    End Sub

    Private Sub PreviewForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' PictureBox1.Image must be set when the form closes. Mono disposes an MDI child, and drops
        ' its image, before FormClosed, so the image is freed on FormClosing.
        PictureBox1.Image.Dispose()
    End Sub
End Class
