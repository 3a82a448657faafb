Imports System.IO
Imports System.Reflection

' The tests drive one UI at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Base of the test classes: points My Pictures and the settings at a temporary folder before the
''' program is touched, and opens the program's windows as the program does.
''' </summary>
Public MustInherit Class ProgramTest
    Protected Shared ReadOnly Home As String = Path.Combine(Path.GetTempPath(), "SpeedUpScanner.Tests." & Process.GetCurrentProcess().Id)
    Protected Shared ReadOnly Pictures As String = Path.Combine(Home, "Pictures")

    Shared Sub New()
        Environment.SetEnvironmentVariable("XDG_PICTURES_DIR", Pictures)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(Home, "config"))
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(Home, "data"))
    End Sub

    ''' <summary>The main window, shown as the program shows it.</summary>
    Protected Shared Function StartProgram() As Form1
        Dim form As New Form1()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>What File > Open does with the file the dialog returns.</summary>
    Protected Shared Sub OpenScan(ByVal form As Form1, ByVal bmp As Bitmap)
        GetType(Form1).GetMethod("ShowRawScanForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, New Object() {bmp})
    End Sub

    ''' <summary>A white raw scan with filled photos on it.</summary>
    Protected Shared Function MakeScan(ByVal ParamArray photos As Rectangle()) As Bitmap
        Dim bmp As New Bitmap(2550, 3300)
        Dim g As Graphics = Graphics.FromImage(bmp)
        g.Clear(Color.White)
        Dim colours As Color() = {Color.SteelBlue, Color.Firebrick, Color.ForestGreen, Color.Goldenrod}
        For i As Integer = 0 To photos.Length - 1
            g.FillRectangle(New SolidBrush(colours(i)), photos(i))
        Next
        g.Dispose()
        Return bmp
    End Function

    ''' <summary>
    ''' Answers the next modal window of type T (a dialog or message box) once it opens: the modal
    ''' call that opens it returns when answer closes it.
    ''' </summary>
    Protected Shared Sub WhenShown(Of T As Form)(ByVal answer As Action(Of T))
        Dim timer As New Timer()
        timer.Interval = 50
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If TypeOf f Is T AndAlso f.Visible AndAlso f.Modal Then
                                           timer.Stop()
                                           timer.Dispose()
                                           answer(DirectCast(f, T))
                                           Return
                                       End If
                                   Next
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>
    ''' Answers the message boxes that the next call shows, in turn, with the buttons captioned
    ''' buttons; the list returned fills with their messages.
    ''' </summary>
    Protected Shared Function AnswerMessages(ByVal ParamArray buttons As String()) As List(Of String)
        Dim messages As New List(Of String)
        Dim answered As New List(Of Form)
        Dim timer As New Timer()
        timer.Interval = 50
        AddHandler timer.Tick, Sub()
                                   For Each box As Form In Application.OpenForms
                                       If box.GetType().Name = "MessageBoxForm" AndAlso box.Visible AndAlso Not answered.Contains(box) Then
                                           answered.Add(box)
                                           messages.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                                           If answered.Count = buttons.Length Then
                                               timer.Stop()
                                           End If
                                           For Each c As Control In box.Controls
                                               If c.Text = buttons(answered.Count - 1) Then
                                                   DirectCast(c, Button).PerformClick()
                                               End If
                                           Next
                                           Return
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Return messages
    End Function
End Class
