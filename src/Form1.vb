' Acts as the MDI main window that loads a large scanned sheet, cuts it into separate photos along
' near-white divider lines, and opens each stamped cut-out in its own preview window. Opening an
' image puts it into one raw-scan child window. Parsing and saving look that window up again among
' the MDI children, so a scan must be open before either does anything. FindEdges drives a
' recursive split that asks the four TraceRectangle functions whether a row or column counts as a
' divider. A target date loaded from settings sits in a shared global, is edited in the options
' dialog and is copied into each new preview.
Imports System.Drawing.Bitmap
Imports System.Drawing.Color
Imports System.Drawing.Imaging
Imports System.Windows.Forms.Cursors

Public Class Form1
    Public Sub New()
        InitializeComponent()
        My.Globals.g_BaseForm = Me
        ' Enable saving settings on closing
        My.Application.SaveMySettingsOnExit = True

        ' The saved date becomes the working value, and OptionsToolStripMenuItem_Click keeps the
        ' two in step afterwards.
        My.Globals.g_targetDate = My.Settings.targetDate
    End Sub ' New

    Private Sub OpenFile(sender As Object, e As EventArgs) Handles OpenToolStripMenuItem.Click, OpenToolStripButton.Click
        Dim openFileDialog As New OpenFileDialog()
        openFileDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyPictures
        openFileDialog.Filter = "Image file|*.bmp;*.jpg;*.jpeg;*.png;*.gif"
        If openFileDialog.ShowDialog(Me) = DialogResult.OK Then
            Dim filename As String = openFileDialog.FileName
            Dim bmp As Bitmap = DirectCast(Bitmap.FromFile(filename), Bitmap)
            ' A sheet narrower than 1800 or shorter than 3000 pixels is rejected. Both the bitmap
            ' and the dialog are disposed here because this early return skips the Dispose call at
            ' the end.
            If bmp.Width < 1800 OrElse bmp.Height < 3000 Then
                MsgBox("File is too small to be a raw scan.", MsgBoxStyle.Exclamation)
                bmp.Dispose()
                openFileDialog.Dispose()
                Return
            End If
            ' From here on the bitmap belongs to the raw-scan window.
            ShowRawScanForm(bmp)
        End If
        openFileDialog.Dispose()
    End Sub

    Private Sub ShowRawScanForm(ByVal bmp As Bitmap)
        ' Find an already opened information window or create one
        Dim form As RawScanForm = Nothing
        ' If several raw-scan windows exist, the last one in MdiChildren wins. The save and parse
        ' handlers repeat the same search.
        For Each f As Form In MdiChildren
            If TypeOf f Is RawScanForm Then
                form = DirectCast(f, RawScanForm)
            End If
        Next
        If form Is Nothing Then
            form = New RawScanForm()
            form.PictureBox1.Image = bmp
            form.MdiParent = Me
            form.Show()
        Else
            ' The previous scan is disposed before it is replaced, so the window holds only one
            ' scan bitmap.
            form.PictureBox1.Image.Dispose()
            form.PictureBox1.Image = bmp
            form.PictureBox1.Refresh()
        End If
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveToolStripMenuItem.Click, SaveToolStripButton.Click
        ' Find an already opened information window
        Dim form As RawScanForm = Nothing
        For Each f As Form In MdiChildren
            If TypeOf f Is RawScanForm Then
                form = DirectCast(f, RawScanForm)
            End If
        Next
        ' With no raw scan open, saving silently does nothing.
        If form Is Nothing Then
            Return
        End If

        Dim SaveDialog As New SaveFileDialog()
        SaveDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        SaveDialog.Filter = "Photo File (*.jpg)|*.jpg"
        SaveDialog.OverwritePrompt = True
        SaveDialog.AddExtension = True
        If SaveDialog.ShowDialog(Me) = DialogResult.OK Then
            Dim filename As String = SaveDialog.FileName
            Try
                ' Writes the whole raw scan as JPEG, not the cut-out photos. A failure is shown in
                ' a message box instead of propagating.
                form.PictureBox1.Image.Save(filename, Imaging.ImageFormat.Jpeg)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If

        SaveDialog.Dispose()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CascadeToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileVerticalToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TileVerticalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TileHorizontalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ArrangeIconsToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CloseAllToolStripMenuItem.Click
        ' Close all child forms of the parent.
        For Each ChildForm As Form In Me.MdiChildren
            ChildForm.Close()
        Next
    End Sub

    'Find edges of the divider lines
    Private Sub ParseRawScanToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ParseRawScanToolStripMenuItem.Click
        ' Find an already opened information window
        Dim rawScanForm As RawScanForm = Nothing
        For Each f As Form In MdiChildren
            If TypeOf f Is RawScanForm Then
                rawScanForm = DirectCast(f, RawScanForm)
            End If
        Next
        If rawScanForm Is Nothing Then
            MsgBox("No raw scan open.", MsgBoxStyle.Exclamation)
            Return
        End If

        Dim rawScan As Image = rawScanForm.PictureBox1.Image
        Dim list As List(Of Rectangle) = FindEdges(DirectCast(rawScan, Bitmap))

        For Each rec As Rectangle In list
            Dim previewForm As New PreviewForm()
            previewForm.MdiParent = Me

            ' Each rectangle is copied into its own 24-bit bitmap of exactly that size. For
            ' example, source pixels at (120, 40) sized 900 by 600 land at (0, 0) in a 900 by 600
            ' bitmap.
            Dim bmp As New Bitmap(rec.Width, rec.Height, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
            Dim g As Graphics = Graphics.FromImage(bmp)
            g.DrawImage(rawScan, New Rectangle(0, 0, rec.Width, rec.Height), rec, GraphicsUnit.Pixel)
            g.Dispose()

            SetDemoStamp.ApplyStamp(bmp)

            previewForm.Size = New Size(921, 500)
            ' The preview gets a clone, so the local bitmap can be disposed at the end of each
            ' pass without affecting what is shown.
            previewForm.PictureBox1.Image = DirectCast(bmp.Clone(), Bitmap)
            previewForm.DateTimePicker1.Value = My.Globals.g_targetDate
            previewForm.PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
            previewForm.PictureBox1.Dock = DockStyle.Fill
            previewForm.PictureBox1.Location = New Point(0, 0)
            previewForm.Show()

            bmp.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Returns one rectangle per photo on the raw scan, in reading order, bounded by the white
    ''' divider lines between the photos. A scan that holds no photo gives an empty list.
    ''' </summary>
    Public Function FindEdges(ByVal bmp As Bitmap) As List(Of Rectangle)
        Dim list As New List(Of Rectangle)
        FindEdgesIn(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height), list)
        Return list
    End Function

    ''' <summary>
    ''' Shrinks rec to the lines that are not clear dividers, then splits it at the first clear row
    ''' (top to bottom), else at the first clear column (left to right). What no divider splits is
    ''' one photo.
    ''' </summary>
    Private Sub FindEdgesIn(ByVal bmp As Bitmap, ByVal rec As Rectangle, ByVal list As List(Of Rectangle))
        ' Trims columns from the left while they count as dividers. The image edge always counts,
        ' so a full 2000-wide rectangle first becomes X = 1, Width = 1999, and only then is column
        ' 1 sampled.
        While rec.Width > 0 AndAlso TraceRectangleLeft(bmp, rec)
            rec.X += 1 : rec.Width -= 1
        End While
        ' Passing Width - 1 makes the tested Right the last column inside rec, because
        ' Rectangle.Right is exclusive. The last image column therefore always counts as an edge
        ' and is trimmed.
        While rec.Width > 0 AndAlso TraceRectangleRight(bmp, New Rectangle(rec.X, rec.Y, rec.Width - 1, rec.Height))
            rec.Width -= 1
        End While
        ' Works like the left trim, with row 0 always counted as an edge.
        While rec.Height > 0 AndAlso TraceRectangleTop(bmp, rec)
            rec.Y += 1 : rec.Height -= 1
        End While
        While rec.Height > 0 AndAlso TraceRectangleBottom(bmp, New Rectangle(rec.X, rec.Y, rec.Width, rec.Height - 1))
            rec.Height -= 1
        End While
        ' A region that is divider all the way across holds no photo and adds nothing.
        If rec.Width <= 0 OrElse rec.Height <= 0 Then
            Return
        End If

        ' Row rec.Top is skipped because trimming already showed it is not a divider. The first
        ' clear row splits rec into the part above it and the part starting at it.
        For y As Integer = rec.Top + 1 To rec.Bottom - 1
            If TraceRectangleTop(bmp, New Rectangle(rec.X, y, rec.Width, rec.Bottom - y)) Then
                FindEdgesIn(bmp, New Rectangle(rec.X, rec.Y, rec.Width, y - rec.Y), list)
                ' The lower part begins on the clear row itself, which its own top trim then
                ' removes. Rows are tried before columns, so the sheet is cut into bands first and
                ' each band into columns on later calls.
                FindEdgesIn(bmp, New Rectangle(rec.X, y, rec.Width, rec.Bottom - y), list)
                Return
            End If
        Next
        ' This is reached only when no row inside rec is clear.
        For x As Integer = rec.Left + 1 To rec.Right - 1
            If TraceRectangleLeft(bmp, New Rectangle(x, rec.Y, rec.Right - x, rec.Height)) Then
                FindEdgesIn(bmp, New Rectangle(rec.X, rec.Y, x - rec.X, rec.Height), list)
                FindEdgesIn(bmp, New Rectangle(x, rec.Y, rec.Right - x, rec.Height), list)
                Return
            End If
        Next
        ' Nothing divides this region, so it is one photo. The upper or left part is always
        ' recursed into first, so rectangles arrive top to bottom, then left to right within a
        ' band.
        list.Add(rec)
    End Sub

    Public Function TraceRectangleRight(ByVal bmp As Bitmap, ByVal rec As Rectangle) As Boolean
        Dim top, bottom As Integer

        ' A column at or past the last image column counts as an edge, so the caller treats it as
        ' a divider.
        If rec.Right >= bmp.Width - 1 Then
            ' On the edge already
            Return True
        End If

        ' Find the bounds
        top = rec.Top : If top < 0 Then top = 0
        bottom = rec.Bottom : If bottom > bmp.Height - 1 Then bottom = bmp.Height - 1

        Dim nonWhiteCount As Integer
        ' Samples every fifth pixel down the column, clamped to the image rows. A 3000-pixel-high
        ' column gives 600 samples.
        For i As Integer = top To bottom Step 5
            Dim px As Color = bmp.GetPixel(rec.Right, i)
            ' Only pure white counts as white; any channel below 255 makes the sample non-white.
            If Not (px.R >= 255 AndAlso px.G >= 255 AndAlso px.B >= 255) Then
                nonWhiteCount = nonWhiteCount + 1

                ' Up to 10 non-white samples are tolerated, so specks on a divider don't
                ' disqualify it. The 11th sample marks the line as part of a photo.
                If nonWhiteCount > 10 Then
                    Return False
                End If
            End If
        Next

        Return True
    End Function
    Public Function TraceRectangleLeft(ByVal bmp As Bitmap, ByVal rec As Rectangle) As Boolean
        Dim top, bottom As Integer

        ' A column at x = 0 or less counts as an edge; otherwise sampling matches
        ' TraceRectangleRight.
        If rec.Left <= 0 Then
            ' On the edge already
            Return True
        End If

        ' Find the bounds
        top = rec.Top : If top < 0 Then top = 0
        bottom = rec.Bottom : If bottom > bmp.Height - 1 Then bottom = bmp.Height - 1

        Dim nonWhiteCount As Integer
        For i As Integer = top To bottom Step 5
            Dim px As Color = bmp.GetPixel(rec.Left, i)
            If Not (px.R >= 255 AndAlso px.G >= 255 AndAlso px.B >= 255) Then
                nonWhiteCount = nonWhiteCount + 1

                If nonWhiteCount > 10 Then
                    Return False
                End If
            End If
        Next

        Return True
    End Function

    Public Function TraceRectangleTop(ByVal bmp As Bitmap, ByVal rec As Rectangle) As Boolean
        Dim left, right As Integer

        If rec.Top <= 0 Then
            Return True
        End If

        ' Find the bounds
        left = rec.Left : If left <= 0 Then left = 50
        right = rec.Right : If right >= bmp.Width - 1 Then right = bmp.Width - 51

        Dim nonWhiteCount As Integer
        For i As Integer = left To right Step 5
            Dim px As Color = bmp.GetPixel(i, rec.Top)
            If Not (px.R >= 255 AndAlso px.G >= 255 AndAlso px.B >= 255) Then
                nonWhiteCount = nonWhiteCount + 1

                If nonWhiteCount > 10 Then
                    Return False
                End If
            End If
        Next

        Return True
    End Function
    Public Function TraceRectangleBottom(ByVal bmp As Bitmap, ByVal rec As Rectangle) As Boolean
        Dim left, right As Integer

        ' The last image row and anything below it count as an edge. Otherwise this matches
        ' TraceRectangleTop, including the 50-pixel margins.
        If rec.Bottom >= bmp.Height - 1 Then
            ' Already on the edge, assume true
            Return True
        End If

        ' Find the bounds
        left = rec.Left : If left <= 0 Then left = 50
        right = rec.Right : If right >= bmp.Width - 1 Then right = bmp.Width - 51

        Dim nonWhiteCount As Integer
        For i As Integer = left To right Step 5
            Dim px As Color = bmp.GetPixel(i, rec.Bottom)
            If Not (px.R >= 255 AndAlso px.G >= 255 AndAlso px.B >= 255) Then
                nonWhiteCount = nonWhiteCount + 1

                If nonWhiteCount > 10 Then
                    Return False
                End If
            End If
        Next

        Return True
    End Function

    Private Sub OptionsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OptionsToolStripMenuItem.Click
        Using frm As New OptionsForm()
            frm.DateTimePicker1.Value = My.Globals.g_targetDate
            ' Only OK commits the change, and then both the global and the setting take the new
            ' date. Previews that are already open keep their own date.
            If frm.ShowDialog() = DialogResult.OK Then
                My.Globals.g_targetDate = frm.DateTimePicker1.Value
                My.Settings.targetDate = My.Globals.g_targetDate
            End If
        End Using
    End Sub

    Private Sub ScanFoolMainForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Saves explicitly on close as well, even though the constructor also enables saving at
        ' exit.
        My.Settings.Save()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Reuses the parse handler, which reads neither argument, so passing Nothing is harmless.
        ParseRawScanToolStripMenuItem_Click(sender, Nothing)
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' If the key fails the check, the activation window opens without blocking and the main
        ' window still finishes loading.
        If Not CheckLicenseKey.IsCorrectLicenseKey(My.Settings.LicenseKey) Then
            FormActivate.Show()
        End If
    End Sub

End Class
