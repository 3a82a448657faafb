Imports System.IO

Public Class RawScanTest
    Inherits ProgramTest

    ''' <summary>
    ''' Keeps only RawScanForm children, so preview windows opened by parsing are not counted.
    ''' </summary>
    Private Shared Function RawScanWindows(ByVal form As Form1) As List(Of RawScanForm)
        Dim list As New List(Of RawScanForm)
        For Each f As Form In form.MdiChildren
            If TypeOf f Is RawScanForm Then list.Add(DirectCast(f, RawScanForm))
        Next
        Return list
    End Function

    <Fact>
    Public Sub OpenShowsTheScanAndASecondOpenReusesTheWindow()
        Dim form As Form1 = StartProgram()
        OpenScan(form, MakeScan())
        Dim second As Bitmap = MakeScan(New Rectangle(150, 150, 1000, 800))

        OpenScan(form, second)

        ' A second open must not add a window: the single raw scan window shows the very bitmap
        ' passed last.
        Assert.Same(second, Assert.Single(RawScanWindows(form)).PictureBox1.Image)
        form.Close()
    End Sub

    <Fact>
    Public Sub SaveWritesTheShownScanAsJpegAndNeedsAScan()
        Dim file As String = Path.Combine(Home, "saved.jpg")
        Dim form As Form1 = StartProgram()
        form.SaveToolStripButton.PerformClick()
        ' Save with no scan open must write nothing.
        Assert.False(System.IO.File.Exists(file))

        OpenScan(form, MakeScan(New Rectangle(150, 150, 1000, 800)))
        ' Arms the answer for the modal save dialog, typing the name into its editable combo box
        ' and pressing Save, then opens the dialog; the menu click returns once the dialog closes.
        Dim saveAs = Sub(name As String)
                         WhenShown(Of Form)(Sub(dialog)
                                                For Each c As Control In dialog.Controls
                                                    If TypeOf c Is ComboBox AndAlso DirectCast(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then c.Text = name
                                                Next
                                                For Each c As Control In dialog.Controls
                                                    If c.Text = "Save" Then DirectCast(c, Button).PerformClick()
                                                Next
                                            End Sub)
                         form.SaveToolStripMenuItem.PerformClick()
                     End Sub
        saveAs(file)

        Dim bytes As Byte() = System.IO.File.ReadAllBytes(file)
        ' FF D8 is the start-of-image marker every JPEG file begins with, so the format is JPEG
        ' whatever the extension.
        Assert.Equal({&HFF, &HD8}, {bytes(0), bytes(1)})
        Using saved As New Bitmap(file)
            ' The whole scan is written at its full 2550 by 3300 size.
            Assert.Equal(New Size(2550, 3300), saved.Size)
        End Using

        ' A folder that takes no new file: the failure is shown.
        Dim messages As List(Of String) = AnswerMessages("OK")
        saveAs("/proc/scan.jpg")
        Assert.Single(messages)
        form.Close()
    End Sub

    <Fact>
    Public Sub WindowsMenuArrangesListsAndClosesTheWindows()
        Dim form As Form1 = StartProgram()
        OpenScan(form, MakeScan(New Rectangle(150, 150, 1000, 800)))
        form.ParseRawScanToolStripMenuItem.PerformClick()
        ' One photo on the scan, so parsing leaves exactly two MDI children: the raw scan window
        ' and one preview.
        Dim a As Form = form.MdiChildren(0)
        Dim b As Form = form.MdiChildren(1)

        form.TileVerticalToolStripMenuItem.PerformClick()
        ' Side by side means same top, different left; stacked means the reverse; cascaded shifts
        ' both.
        Assert.Equal(a.Top, b.Top)
        Assert.NotEqual(a.Left, b.Left)
        form.TileHorizontalToolStripMenuItem.PerformClick()
        Assert.Equal(a.Left, b.Left)
        Assert.NotEqual(a.Top, b.Top)
        form.CascadeToolStripMenuItem.PerformClick()
        Assert.NotEqual(a.Left, b.Left)
        Assert.NotEqual(a.Top, b.Top)

        form.WindowsMenu.ShowDropDown()
        Dim listed As New List(Of String)
        For Each item As ToolStripItem In form.WindowsMenu.DropDownItems
            listed.Add(item.Text)
        Next
        form.WindowsMenu.HideDropDown()
        ' The Windows menu lists open children by title, the raw scan window among them.
        Assert.Contains(listed, Function(t) t.EndsWith("Raw Scan"))

        form.CloseAllToolStripMenuItem.PerformClick()
        Assert.Empty(form.MdiChildren)
        form.Close()
    End Sub
End Class
